/*
 * Manages a stack of drawing layers on one WinForms control. Layers are added first; Attach then
 * hooks the control's paint, mouse, wheel and resize events and each layer's invalidate,
 * data-change and cursor events. Control events go to the layer collection, with mouse coordinates
 * passed through DrawingHelper.MapMouseEvent, and painting runs under DrawingHelper.PageMatrix.
 * Layer invalidations are transformed by the same matrix before the control repaints. Painting
 * waits until InitializeLayers has finished. The manager also holds the view, the tooth bounds and
 * the data manager that layers read through ILayerManager, and it routes actions, commands,
 * display options and printing to the layers.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Collections;
using System.Drawing.Printing ;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Drawing ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events ;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using System.Drawing.Drawing2D;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers
{
	/// <summary>
	/// Summary description for LayerManager.
	/// </summary>
	public class LayerManager : ILayerManager, IDisposable
	{

		#region Variables
		/// <summary>
		/// Shared dispatch order for painting, mouse and notifications; ActivateLayer re-sorts it
		/// after changing which layers are active.
		/// </summary>
		public LayerCollection layers;

		private bool _Enabled = true ;
		private Control _container ;

		private ViewType _currentView;

		/// <summary>
		/// Maps a tooth name to a boxed Rectangle (callers unbox it). It stays null until
		/// OnToothBoundsChange runs, and until then the ToothBounds getter throws.
		/// </summary>
		private Hashtable _toothBounds ;
		/// <summary>
		/// Gates Container_Paint: the layers are not drawn while this is false.
		/// </summary>
		private bool _isInitialized = false ;

		private PocheDataManager _pocheDataManager = null;
		private DrawingHelper _drawingHelper = null;

		#endregion
		#region Constructor
		/// <summary>
		/// Container stays null until Attach, so any member that touches Container needs Attach to
		/// have run first.
		/// </summary>
		public LayerManager(ViewType view )
		{
			Enabled = true ;
			layers = new LayerCollection();
			CurrentView = view ;
			DrawingHelper = new DrawingHelper() ;
			DrawingHelper.Zoom = 0.8f ;
		}
		#endregion

		#region Layer management
		/// <summary>
		/// Only sets the parent and stores the layer; event wiring and bounds happen in Attach, so
		/// layers should be added before Attach.
		/// </summary>
		public void Add( BasicLayer layer )
		{
			layer.Parent = this ;
			layers.AddLayer( layer );
		}
		/// <summary>
		/// Each layer is sized to the control as it is at this moment; later resizes reach the
		/// layers only through NotifyResize.
		/// </summary>
		public void Attach( Control container )
		{
			Container = container ;
			Container.Paint += new PaintEventHandler( Container_Paint );
			Container.MouseDown += new MouseEventHandler( Container_MouseDown );
			Container.MouseMove += new MouseEventHandler( Container_MouseMove );
			Container.MouseUp += new MouseEventHandler( Container_MouseUp );
			Container.MouseWheel += new MouseEventHandler( Container_MouseWheel );
			Container.Resize += new EventHandler( Container_Resize );
			
			Rectangle bounds = new Rectangle( 0 , 0 , Container.Width , Container.Height  );
			foreach( BasicLayer l in layers )
			{
				l.SetBounds( 0 , 0 , bounds.Width , bounds.Height   );
				l.Invalidated += new RegionInvalidateEventHandler( Layer_Invalidated );
				l.DataChanged += new DataChangedEventHandler( Layer_DataChanged );
				l.CursorChanged +=new CursorChangedEventHandler(layer_CursorChanged);
				l.Width = Container.Width ; 
				l.Height = Container.Height ; 
			}

		}
		/// <summary>
		/// Removing handlers through newly built delegates works because delegate equality compares
		/// target and method.
		/// </summary>
		public void Detach( )
		{
			Container.Paint -= new PaintEventHandler( Container_Paint );
			Container.MouseDown -= new MouseEventHandler( Container_MouseDown );
			Container.MouseMove -= new MouseEventHandler( Container_MouseMove );
			Container.MouseUp -= new MouseEventHandler( Container_MouseUp );
			Container.MouseWheel -= new MouseEventHandler( Container_MouseWheel );

			foreach( BasicLayer l in layers )
			{
				l.Invalidated -= new RegionInvalidateEventHandler( Layer_Invalidated );
				l.DataChanged -= new DataChangedEventHandler( Layer_DataChanged );
				l.CursorChanged -=new CursorChangedEventHandler(layer_CursorChanged);

			}

		}
		/// <summary>
		/// Stores the view before notifying, so layers that read Parent.CurrentView during
		/// NotifyViewChange already see the new view.
		/// </summary>
		public void SetView( ViewType view )
		{
			CurrentView = view ;
			foreach( BasicLayer l in layers )
			{
				l.NotifyViewChange( view );
			}
			
		}
		#endregion changes

		#region DataModel Properties
		
		#region Enabled
		public bool Enabled
		{
			get
			{
				return _Enabled ;
			}
			set
			{
				_Enabled = value ;
			}
		}
		#endregion

		#endregion

		#region Layer Manager Event Handlers
		private void Layer_DataChanged( object sender , DataChangedEventArgs e )
		{
		}
		/// <summary>
		/// Converts a layer's dirty area from layer coordinates to control coordinates. Empty args
		/// repaint the whole control and its children; otherwise a non-empty rectangle takes
		/// priority over the region.
		/// </summary>
		private void Layer_Invalidated( object sender , RegionInvalidateEventArgs e )
		{
			if( e.IsEmpty )
			{
				Container.Invalidate( true );
				return ;
			}

			Region r  ;
			if( e.InvalidRect.IsEmpty )
			{
				r = e.InvalidRegion ;
			}
			else
			{
				r = new Region( e.InvalidRect );
			}

			r.Transform( DrawingHelper.PageMatrix );
			Container.Invalidate( r );
		}

		public void NotifyDataChange( DataChangedEventArgs e )
		{
			layers.NotifyDataChange( e );
		}

		/// <summary>
		/// Disposes the layers and the drawing helper; the control and its event subscriptions are
		/// left alone.
		/// </summary>
		public void Dispose()
		{
			layers.Dispose();
			_drawingHelper.Dispose();
		}
		#endregion

		#region PROPERTIES
		public Control Container
		{
			get{ return _container ; }
			set { _container = value ; }
		}
		#endregion

		#region Container Mouse and Other events
		/// <summary>
		/// The smoothing settings are applied on every paint, but the layers draw only after
		/// initialization, under the page matrix so they work in their own coordinates.
		/// </summary>
		private void Container_Paint( object sender , PaintEventArgs e )
		{
			e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias ;
			e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic ;

			if (IsInitialized)
			{
				e.Graphics.Transform = DrawingHelper.PageMatrix ;
				layers.NotifyPaint( e );
			}
			
		}
		/// <summary>
		/// While Enabled is false, button and move events are dropped; the wheel handler below does
		/// not check Enabled.
		/// </summary>
		private void Container_MouseDown( object sender , MouseEventArgs e )
		{
			if( Enabled )
                layers.NotifyMouseDown( DrawingHelper.MapMouseEvent(e) );
		}
		private void Container_MouseMove( object sender , MouseEventArgs e )
		{
			if( Enabled )
                layers.NotifyMouseMove( DrawingHelper.MapMouseEvent(e) );
		}
		private void Container_MouseUp( object sender , MouseEventArgs e )
		{
			if( Enabled )
                layers.NotifyMouseUp( DrawingHelper.MapMouseEvent(e) );
		}

		private void Container_MouseWheel(object sender, MouseEventArgs e)
		{
            layers.NotifyMouseWheel(DrawingHelper.MapMouseEvent(e));
		}
		private void Container_Resize( object sender , EventArgs e )
		{
			layers.NotifyResize( e );
		}
		#endregion

		#region Layer Activation

		/// <summary>
		/// Exactly the layers whose type matches are activated and every other layer is
		/// deactivated, so more than one layer can be active if several share a type.
		/// </summary>
		public void ActivateLayer( LayerType type )
		{
			foreach( BasicLayer l in this.layers )
			{
				if ( l.GetLayerType() == type ) 
				{
					l.Activate();
				}
				else
				{
					l.DeActivate();
				}
			}
			layers.Sort() ;
		}

		#endregion

		#region ILayerManager_Members
		public ViewType CurrentView
		{
			get{ return _currentView ; }
			set{ _currentView = value ; }
		}

		/// <summary>
		/// LayerType.Unassigned as the target sends the action to every layer.
		/// </summary>
		public void InvokeAction( ActionEventArgs action )
		{
			foreach( BasicLayer l in layers )
			{
				if(action.Target == l.GetLayerType() || action.Target == LayerType.Unassigned)
				{
					l.NotifyAction( action );
				}
			}
		}

		/// <summary>
		/// Keeps the table it is given, then lets every layer recompute positions that depend on
		/// tooth placement.
		/// </summary>
		public void OnToothBoundsChange( Hashtable toothBounds )
		{
			_toothBounds = toothBounds ;
			
			// notify layers about axis tooth position change
			foreach( BasicLayer l in layers )
				l.NotifyToothPisitionChange();
		}

		public Hashtable ToothBounds
		{
			get
			{
				if( _toothBounds != null )
					return _toothBounds ;
				else
					throw new NullReferenceException( "ToothBound is null" );
			}
		}

		/// <summary>
		/// Throws when the collection has no layer of type Teeth or that layer is not a TeethLayer;
		/// the tooth object returned is used without a null check.
		/// </summary>
		public bool IsToothImplant( string toothName )
		{
			TeethLayer l = layers.GetLayer( LayerType.Teeth ) as TeethLayer ;
			if( l != null )
			{
				return l.GetToothObject( toothName ).IsImplant;
			}
			else
			{
				throw new Exception("IsToothImplant unable to access teethLayer" );
			}

		}

		public bool IsToothDeleted( string toothName )
		{
			TeethLayer l = layers.GetLayer( LayerType.Teeth ) as TeethLayer ;
			if( l != null )
			{
				return l.GetToothObject( toothName ).IsDeleted;
			}
			else
			{
				throw new Exception("IsToothDeleted unable to access teethLayer" );
			}

		}

		/// <summary>
		/// Converts pixels to millimetres and ignores the sign; for example, a result of -7 gives 7
		/// and is valid, while 4 is not.
		/// </summary>
		public bool IsValidPocheMark( int measurement )
		{
			int mark = Math.Abs(PocheUtils.MapPixel2MM( measurement ));
			return (mark >= 5 ) ;
		}

		/// <summary>
		/// The control's cursor follows whichever attached layer raised the change last.
		/// </summary>
		private void layer_CursorChanged(object sender , CursorChangedEventArgs e)
		{
			this.Container.Cursor = e.cursor;

		}

		
		#endregion

		#region Notifications


		#endregion

		#region NEW 
		/// <summary>
		/// If a layer throws here, the flag stays false and the control keeps painting nothing
		/// until initialization succeeds.
		/// </summary>
		public void InitializeLayers()
		{
			this._isInitialized = false;
			foreach(BasicLayer l in layers)
			{
				l.InitializeLayer();
			}
			this._isInitialized = true;
		}

		public bool IsInitialized
		{
			get
			{
				return this._isInitialized;
			}
			set
			{
				this._isInitialized = value;
			}
		}

		/// <summary>
		/// Options are looked up by object type with index 0, except Poche, which has three entries
		/// (0, 1, 2) that all go to the Poche layer. A missing key gives null through the Hashtable
		/// indexer, and the Apply methods skip null.
		/// </summary>
		public void ApplyDisplaySettings( Hashtable options )
		{

			ApplyOption( LayerType.Bridge , options[Options.PocheOption.GetKey( PocheObjectTypes.Bridge , 0 )] as Options.PocheOption );
			ApplyOption( LayerType.Diastema , options[Options.PocheOption.GetKey( PocheObjectTypes.Diastema , 0 )] as Options.PocheOption );
			ApplyOption( LayerType.Holes , options[Options.PocheOption.GetKey( PocheObjectTypes.Hole , 0 )] as Options.PocheOption );
			ApplyOption( LayerType.MargoGingival , options[Options.PocheOption.GetKey( PocheObjectTypes.Margo , 0 )] as Options.PocheOption );
			ApplyOption( LayerType.MucoGingival , options[Options.PocheOption.GetKey( PocheObjectTypes.Muco , 0 )] as Options.PocheOption );
			ApplyOption( LayerType.Papil , options[Options.PocheOption.GetKey( PocheObjectTypes.Papil , 0 )] as Options.PocheOption );

			ApplyPocheOption( options[Options.PocheOption.GetKey( PocheObjectTypes.Poche , 0 )] as Options.PocheOption );
			ApplyPocheOption( options[Options.PocheOption.GetKey( PocheObjectTypes.Poche , 1 )] as Options.PocheOption );
			ApplyPocheOption( options[Options.PocheOption.GetKey( PocheObjectTypes.Poche , 2 )] as Options.PocheOption );

			this.Container.Invalidate() ;
		}

		/// <summary>
		/// Sets visibility on every layer of the given type, not only the first one.
		/// </summary>
		private void ApplyOption( LayerType layerType , Options.PocheOption opt )
		{
			if( opt == null )
				return;

			foreach( BasicLayer l in layers )
				if( l.GetLayerType() == layerType )
					l.Visible = opt.IsVisibleInDiagram;
		}

		private void ApplyPocheOption( Options.PocheOption opt )
		{
			if( opt == null )
				return;

			PocheLayer pl = layers.GetLayer( LayerType.Poche ) as PocheLayer ;
			if( pl != null )
				pl.ApplyOption( opt );
		}
		
		/// <summary>
		/// Each layer returned for the type is cast to ILayer, so every one of them must implement
		/// that interface.
		/// </summary>
		public void InvokeCommand(LayerType layerType , string command)
		{
			foreach( BasicLayer l in layers.GetAllLayers( layerType ) )
			{
                ((ILayer)l).InvokeCommand(command);
			}
		}
		
		/// <summary>
		/// Shows a modal preview owned by the control; the page is rendered through doc_PrintPage.
		/// </summary>
		public void Print()
		{
			PrintDocument doc = new PrintDocument() ;
			doc.PrintPage += new PrintPageEventHandler( this.doc_PrintPage  );
			PrintPreviewDialog dlg = new PrintPreviewDialog() ;
			dlg.Document = doc ;
			dlg.ShowDialog( this.Container );
		}

		/// <summary>
		/// Draws a new snapshot at the page origin; HasMorePages is never set, so the output is one
		/// page.
		/// </summary>
		private void doc_PrintPage( object sender , PrintPageEventArgs e )
		{
			e.Graphics.DrawImage( this.GetPrintableBitmap() , 0 , 0  );
		}

		/// <summary>
		/// Renders at the control's client size with the same page matrix as the screen, calling
		/// Draw on each layer in collection order directly rather than going through NotifyPaint;
		/// the caller receives the bitmap.
		/// </summary>
		public Bitmap GetPrintableBitmap()
		{
			Rectangle rect = this.Container.ClientRectangle;
			Bitmap b = new Bitmap( rect.Width , rect.Height );
			System.Drawing.Graphics g = System.Drawing.Graphics.FromImage( b );
			g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality ;

			g.Transform = this.DrawingHelper.PageMatrix ;

			foreach( BasicLayer l in layers )
			{	
				l.Draw( g );
			}
			g.Dispose();
			return b;

		}

		/// <summary>
		/// X is shifted by the tooth's left bound, while Y gets a fixed offset by jaw (5 upper, 25
		/// lower, 0 for other views); the tooth's vertical bound is not used. For example, (3,10)
		/// on a tooth with Left 120 in a lower-jaw view gives (123,35).
		/// </summary>
		public Point MapToothPointToLayer(Point pt, string toothName)
		{
			try
			{
				int add = 0;
				switch( this.CurrentView )
				{
					case ViewType.UpperJaw_FrontView:
						add = 5;
						break;
					case ViewType.UpperJaw_RearView:
						add = 5;
						break;
					case ViewType.LowerJaw_FrontView:
						add = 25;
						break;
					case ViewType.LowerJaw_RearView:
						add = 25;
						break;
					default:
						break;
				}
				// Throws if the bounds are unset, and unboxing fails if the tooth name is absent;
				// the exception is written to the console and rethrown.
				Rectangle bound = (Rectangle)ToothBounds[toothName];
				return new Point( pt.X + bound.Left, pt.Y + add );

			}
			catch(Exception ex)
			{
				System.Console.Write(ex);
				throw;
			}
		}

		#endregion

		#region POCHE DATA
		/// <summary>
		/// PapilLayer reads this in its constructor, so it must be assigned before such a layer is
		/// created.
		/// </summary>
		public PocheDataManager PocheDataManager
		{
			get
			{
				return this._pocheDataManager;
			}
			set
			{
				this._pocheDataManager = value;
			}
		}

		#endregion
		#region Refresh Container
		public void Invalidate(Region rect)
		{
			this.Container.Invalidate(rect);
		}

		#endregion


		public DrawingHelper DrawingHelper
		{
			get
			{
				return _drawingHelper;
			}
			set
			{
				_drawingHelper = value;
			}
		}
	}
}
