/*
 * Shows one marker for each gap between teeth in the current view, built from the papil objects of
 * the active data set. The marker list is rebuilt whenever the data manager switches data sets,
 * and markers are repositioned when tooth positions change. A mouse-up toggles the mark on the
 * first marker under the pointer; hover tracking runs only while the layer is active. Activation,
 * drawing and disposal are passed through to every marker.
 */
using System;
using System.Drawing;
using System.Windows.Forms ;
using System.Collections;



using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	/// <summary>
	/// Summary description for PapilLayer.
	/// </summary>
	public class PapilLayer : BasicLayer
	{
		#region Variables

		protected System.Collections.ArrayList papils ;

		#endregion 

		#region Constructor
		/// <summary>
		/// Reads parent.PocheDataManager, which must already be set, and builds the markers before
		/// subscribing to data set changes.
		/// </summary>
		public PapilLayer( ILayerManager parent ) : base( parent )
		{
			Init() ;
			parent.PocheDataManager.ActiveDataSetChanged += new EventHandler(PocheDataManager_ActiveDataSetChanged);
		}
		#endregion

		#region Initialize
		/// <summary>
		/// Replaces the whole list with new drawings. If CalcPapilPoint throws, the exception is
		/// swallowed and the marker sits at (5,5) until NotifyToothPisitionChange places it.
		/// </summary>
		private void Init()
		{
			papils = new System.Collections.ArrayList();
			string[] l = PocheUtils.GetBetweenTeethNames( this.Parent.CurrentView );
			foreach( string tooth in l )
			{
				PapilObject p = (PapilObject)this.Parent.PocheDataManager.ActiveDataSet.PapilObjects[tooth];
				Point pt = new Point(5,5);
				try
				{
					pt = PocheUtils.CalcPapilPoint(p , this) ;
				}
				catch(Exception )
				{
				}
				AddPapil( pt , p );
			}
		}

		private void PocheDataManager_ActiveDataSetChanged( object sender , EventArgs e )
		{
			Init() ;
		}
		#endregion

		#region Overrides
		/// <summary>
		/// Nothing to do, because markers are built in the constructor and on data set changes.
		/// </summary>
		public override void InitializeLayer()
		{
			// Do nothing here
		}


		/// <summary>
		/// Unlike Init, this does not catch exceptions from CalcPapilPoint.
		/// </summary>
		public override void NotifyToothPisitionChange()
		{
			foreach( PapilDrawing p in papils )
			{
				Point pt = PocheUtils.CalcPapilPoint(p.Papil , this) ;

				p.SetLocation( pt.X  , pt.Y );
				p.Invalidate();
			}
		}
		#endregion


		#region Init Papils
		private void AddPapil( Point pt , PapilObject p)
		{

			PapilDrawing pd = new PapilDrawing( pt , p );
			pd.Parent = this ;
			pd.Invalidated += new InvalidateEventHandler( Papil_Invalidated  );
			papils.Add( pd );
		}
		#endregion

		#region Papil_Invalidated
		private void Papil_Invalidated( object sender , InvalidateEventArgs e )
		{
			Invalidate( e.InvalidRect  );
		}
		#endregion

		#region Overrides Mouse Handling 

		/// <summary>
		/// Toggles the first hit marker whether or not the layer is active.
		/// </summary>
		public override void NotifyMouseUp(System.Windows.Forms.MouseEventArgs e)
		{
			PapilDrawing item = this.HitTest( new Point( e.X , e.Y ) );

			if( item != null )
			{
				item.IsMarked = !item.IsMarked;
			}
		}

		public override void NotifyMouseDown(System.Windows.Forms.MouseEventArgs e)
		{
			base.NotifyMouseDown (e);
		}


		/// <summary>
		/// Each marker's hover flag is recalculated, so markers the pointer has left are cleared.
		/// </summary>
		public override void NotifyMouseMove(System.Windows.Forms.MouseEventArgs e)
		{
			if( IsActive )
			{
				Point pt = new Point( e.X , e.Y );
				foreach( PapilDrawing p in papils )
				{
					p.IsMouseOver = p.ContainsPoint( pt );
				}
			}

		}

		public override void NotifyMouseWheel(System.Windows.Forms.MouseEventArgs e)
		{
			base.NotifyMouseWheel (e);
		}


		#endregion

		#region Overrides Notification Management


		public override void NotifyDataChange( DataChangedEventArgs e )
		{
			base.NotifyDataChange( e );
		}

		public override void NotifyAction(Events.ActionEventArgs e)
		{
			base.NotifyAction (e);
		}

		public override void NotifyResize(EventArgs e)
		{
			base.NotifyResize (e);
		}

		#endregion

		#region Overrides Layer Defs
		public override LayerType GetLayerType()
		{
			return LayerType.Papil ;
		}
		#endregion

		#region Overrides Drawing

		public override void Activate()
		{
			base.Activate ();
			foreach( PapilDrawing p in papils )
			{
				p.IsActive = true ;
			}

		}

		public override void DeActivate()
		{
			base.DeActivate ();
			foreach( PapilDrawing p in papils )
			{
				p.IsActive = false ;
			}

		}

		public override void Draw(System.Drawing.Graphics g)
		{
			foreach( PapilDrawing p in papils )
			{
				p.Draw( g );
			}
		}

		#endregion

		#region Papil HitTest
		/// <summary>
		/// Returns the first marker in list order that contains the point, or null when none does.
		/// </summary>
		private PapilDrawing HitTest(Point pt)
		{
			foreach( PapilDrawing p in papils )
			{
				if( p.ContainsPoint( pt ) )
				{
					return p ;
				}
			}
			return null ;

		}
		#endregion

		#region Dispose
		/// <summary>
		/// Disposes the base first, then every marker, and empties the list.
		/// </summary>
		public override void Dispose()
		{
			base.Dispose();
			foreach( PapilDrawing p in papils)
				p.Dispose();
			papils.Clear();
		}
		#endregion

	}
}
