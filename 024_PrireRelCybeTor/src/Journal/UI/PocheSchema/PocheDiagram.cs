/*
 * Hosts one jaw view of the poche chart: a grid panel on top and a buffered teeth panel below it,
 * drawn by a stack of layers. Callers set CurrentView and PocheDataManager, then call Init, which
 * builds the layer manager before the grid because the grid setup binds layers that must already
 * exist. After that, events from the data manager drive rebinding, resizing, option changes and
 * enabling of editing. Toolbar events pick which layer is active, and printing joins the grid and
 * diagram bitmaps under a title for the view.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Grid;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers;
using PrireRel.Controls.Interfaces;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;


namespace PrireRel.CybeTor.Journal.UI.PocheSchema
{
	public class PocheDiagram : System.Windows.Forms.UserControl, IPocheDiagram, IPrintableControl
	{
		private System.Windows.Forms.ImageList imageList1;
		private System.Windows.Forms.Panel panel1;
		private PrireRel.Controls.Panel   panelGrid;
		private BufferedPanel		panelTeeth;
		private System.ComponentModel.IContainer components;
		private PocheGrid pocheGrid1=null;
		private LayerManager lm=null;
		private ViewType _currentView; 
		private PocheDataManager _pocheDataManager;

		public PocheDiagram()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Releases the layer manager and the grid as well as the designer components, and clears
		/// both fields.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			if(lm!=null)
			{
				lm.Dispose();
				lm = null;
			}
			if(pocheGrid1!=null)
			{
				pocheGrid1.Dispose();
				pocheGrid1  =null;
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(PocheDiagram));
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.panel1 = new System.Windows.Forms.Panel();
			this.panelTeeth = new PrireRel.CybeTor.Journal.UI.PocheSchema.BufferedPanel();
			this.panelGrid = new PrireRel.Controls.Panel();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// imageList1
			// 
			this.imageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.White;
			this.panel1.Controls.Add(this.panelTeeth);
			this.panel1.Controls.Add(this.panelGrid);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.DockPadding.All = 4;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(1012, 356);
			this.panel1.TabIndex = 3;
			// 
			// panelTeeth
			// 
			this.panelTeeth.BackColor = System.Drawing.Color.White;
			this.panelTeeth.Location = new System.Drawing.Point(4, 196);
			this.panelTeeth.Name = "panelTeeth";
			this.panelTeeth.Size = new System.Drawing.Size(1004, 156);
			this.panelTeeth.TabIndex = 1;
			// 
			// panelGrid
			// 
			this.panelGrid.Location = new System.Drawing.Point(4, 4);
			this.panelGrid.Name = "panelGrid";
			this.panelGrid.Size = new System.Drawing.Size(1004, 192);
			this.panelGrid.TabIndex = 0;
			// 
			// PocheDiagram
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.Controls.Add(this.panel1);
			this.ForeColor = System.Drawing.SystemColors.ControlLightLight;
			this.Name = "PocheDiagram";
			this.Size = new System.Drawing.Size(1012, 356);
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		#endregion

		

		/// <summary>
		/// Builds the layers for the given view in a fixed order, attaches them to panelTeeth and
		/// then initializes them; the data manager must already be set, since it is handed to the
		/// layer manager first.
		/// </summary>
		private void InitLayerManager(ViewType view)
		{
			lm = new LayerManager(view);
			lm.PocheDataManager = PocheDataManager;
			


			lm.Add(new HorizontalLinesLayer(lm));
			lm.Add(new TeethLayer(lm));

			lm.Add(new ToothActionLayer(lm));

			lm.Add(new PapilLayer(lm));

			lm.Add(new DiastemaLayer(lm));
			lm.Add(new BridgeLayer(lm));
			
			// The muco-gingival layer is left out for the upper jaw rear view, so lookups for it
			// return null in that view.
			if(view != ViewType.UpperJaw_RearView)
				lm.Add(new MucoGingivalLayer(lm));

			lm.Add(new GumContourLayer(lm));

			lm.Add(new PocheLayer(lm));
			lm.Add(new ToothHolesLayer(lm));

			this.lm.Attach(this.panelTeeth);

			lm.InitializeLayers();
		}

		

		/// <summary>
		/// Runs after InitLayerManager: BindToActiveDataSet and BindGridAndDiagram read layers from
		/// lm, and the grid gets the same view and data manager before BuildGrid.
		/// </summary>
		private void InitGrid()
		{
			this.pocheGrid1 = new PocheGrid();
			pocheGrid1.CurrentView = this.CurrentView;
			pocheGrid1.PocheDataManager = this.PocheDataManager;
			pocheGrid1.MaxHeight = 150;
			pocheGrid1.BuildGrid();
			this.panelGrid.Controls.Add(this.pocheGrid1);
			BindToActiveDataSet();
			this.BindGridAndDiagram();
		}

		/// <summary>
		/// Binds the poche layer and loads its values from the grid, then passes it the gum
		/// contour's alcp so the two layers start in step.
		/// </summary>
		private void BindGridAndDiagram()
		{
			if(this.pocheGrid1 == null)
				return;
			GumContourLayer gcLayer = this.lm.layers.GetLayer(LayerType.MargoGingival) as GumContourLayer;
			PocheLayer l = this.lm.layers.GetLayer(LayerType.Poche) as PocheLayer;
			if(l!=null)
			{
				l.DataBind();	
				l.LoadFromGrid();

				if(gcLayer != null)
					l.OnMargoChange(gcLayer.alcp);
			}
		}

		#region Eventhandling

		/// <summary>
		/// Nothing is built in design mode, so the designer can show the control without a data
		/// manager.
		/// </summary>
		public void Init()
		{
			
			if (!DesignMode)
			{
				InitLayerManager(this.CurrentView);
				InitGrid();
			}
		}

		#endregion

		#region Properties

		public ViewType CurrentView
		{
			get{ return _currentView;}
			set{ _currentView = value; }
		}

		

		
		#endregion

		#region Public Methods

		#region toolBarEventHandler
		/// <summary>
		/// Does nothing until Init has run and a data manager is set.
		/// </summary>
		public void toolBarEventHandler(object sender,ToolBarEventArgs e)
		{
			if( lm == null || PocheDataManager == null)
				return;

			LayerType curLayerType = LayerType.Unassigned;

			switch(e.EventType)
			{
				case ToolBarEventType.Bridge:
					curLayerType = LayerType.Bridge;
					break;
				case ToolBarEventType.Papil:
					curLayerType = LayerType.Papil;
					break;
				case ToolBarEventType.Diastema:
					curLayerType = LayerType.Diastema;
					break;
				case ToolBarEventType.Holes:
					curLayerType = LayerType.Holes;
					break;
				case ToolBarEventType.Margo:
					curLayerType = LayerType.MargoGingival;
					break;
				case ToolBarEventType.Muco:
					curLayerType = LayerType.MucoGingival;
					break;
				case ToolBarEventType.DeleteTooth:
					curLayerType = LayerType.ToothAction;
					// The delete and implant buttons run their command on the tooth action layer
					// and then make that layer active.
					lm.InvokeCommand(LayerType.ToothAction,"cmddeleteTooth");
					break;
				case ToolBarEventType.Implant:
					curLayerType = LayerType.ToothAction;
					lm.InvokeCommand(LayerType.ToothAction,"cmdimplantTooth");
					break;

				case ToolBarEventType.Print:
					ShowPrint();
					break;
				case ToolBarEventType.Reset:
					curLayerType = LayerType.Unassigned;
					ResetDiagram();
					break;
				default:
					curLayerType = LayerType.Unassigned;
					break;
			}
			

			// Runs for every event type; Print, Reset and unknown types leave the layer type
			// Unassigned.
			lm.ActivateLayer(curLayerType);
			
			// Passing true also repaints the child controls of panelTeeth.
			panelTeeth.Invalidate(true);
			
		}

		#endregion

		#region ResetDiagram
		private void ResetDiagram()
		{

		}
		#endregion

		#region ShowPrint
		private void ShowPrint()
		{
			this.lm.Print();
		}
		#endregion

		/// <summary>
		/// Needs Init to have run, since both the grid and lm are used without checks.
		/// </summary>
		public Bitmap GetPrintableBitmap()
		{
			
			Bitmap bmGrid = pocheGrid1.GetPrintableBitmap();
			Bitmap bmDiagram = this.lm.GetPrintableBitmap();
			

			return PrintUtils.GetPrintablePocheDiagram( bmGrid,bmDiagram,this.GetTitle());
		}
		#endregion

		#region Public properties

		public PocheDataManager PocheDataManager
		{
			get{ return this._pocheDataManager;}
			// Assigning a non-null manager subscribes this control to three of its events; their
			// handlers use lm and pocheGrid1, so they expect Init to have run.
			set{ _pocheDataManager = value; 
				if(_pocheDataManager != null)
				{
					this._pocheDataManager.OptionsChanged +=new PrireRel.CybeTor.Journal.UI.PocheSchema.Events.OptionsChangedEventHandler(_pocheDataManager_OptionsChanged);
					this._pocheDataManager.DataBind +=new EventHandler(_pocheDataManager_DataBind);

					_pocheDataManager.ActiveDataSetChanged +=new EventHandler(_pocheDataManager_ActiveDataSetChanged);
				}
			}
		}
		#endregion

		#region _pocheDataManager_DataBind
		/// <summary>
		/// A rebind from the manager refreshes the measure bindings and the poche layer, then lays
		/// the panels out again because the grid height may change.
		/// </summary>
		private void _pocheDataManager_DataBind(object sender, EventArgs e)
		{
			this.BindToActiveDataSet();
			BindGridAndDiagram();
			this.DoResize();
		}
		#endregion

		#region _pocheDataManager_OptionsChanged
		/// <summary>
		/// An exception while applying options is written to the console and not passed back to the
		/// code raising the event.
		/// </summary>
		private void _pocheDataManager_OptionsChanged(object sender, PrireRel.CybeTor.Journal.UI.PocheSchema.Events.OptionsChangedEventArgs e)
		{
			try
			{
				Console.WriteLine("options change received by poche diagram {0}",this.CurrentView);
				ApplyOptions(e);
			}
			catch(Exception exc)
			{
				Console.Write(exc.Message);
			}
		}
		#endregion

		#region DoResize
		private void DoResize()
		{
			this.pocheGrid1.DoResize();
			this.panelGrid.Height = this.pocheGrid1.Height;
			// Subtracts panel1's 4-pixel dock padding on each side: a width of 1012 gives 1004,
			// the designer's width.
			this.panelGrid.Width  = this.Width - (4+4);

			// Places panelTeeth directly under the grid panel, so its top moves with the grid
			// height.
			this.panelTeeth.Location = new Point(0,this.panelGrid.Location.Y + this.panelGrid.Height);
		}
		#endregion

		#region ApplyOptions
		public void ApplyOptions(PrireRel.CybeTor.Journal.UI.PocheSchema.Events.OptionsChangedEventArgs e)
		{
			if(lm!=null)
				lm.ApplyDisplaySettings(e.NewDisplaySettings);
		}
		#endregion

		#region Event InvalidateControls
		public event EventHandler InvalidteControls;
		public void OnInvalidateControls()
		{
			if(InvalidteControls!=null)
				InvalidteControls(this,new EventArgs());
		}
		#endregion

		/// <summary>
		/// Returns a caption for each of the four views and an empty string for any other value.
		/// </summary>
		private string GetTitle()
		{
			switch(this.CurrentView)
			{
				case ViewType.UpperJaw_FrontView:
					return "Overkæbe Facialt";
					
				case ViewType.UpperJaw_RearView:
					return "Overkæbe Lingualt";
					
				case ViewType.LowerJaw_FrontView:
					return "Underkæbe Facialt";
					
				case ViewType.LowerJaw_RearView:
					return "Underkæbe Lingualt";
					
				default:
					return "";
			}
		}

		private void _pocheDataManager_ActiveDataSetChanged(object sender, EventArgs e)
		{
			BindToActiveDataSet();
			this.panelTeeth.Invalidate();

			// Editing is allowed only when the manager reports a new data set; the grid follows
			// the layer manager's state.
			lm.Enabled = this.PocheDataManager.IsNewDataSet();
			this.pocheGrid1.Enabled = lm.Enabled;
		}

		/// <summary>
		/// Binds the gum contour and muco-gingival layers to the active data set's Margo and Muco
		/// measures for this view; the muco layer may be absent, so only it is checked for null.
		/// </summary>
		private void BindToActiveDataSet()
		{
			GumContourLayer gcLayer = this.lm.layers.GetLayer(LayerType.MargoGingival) as GumContourLayer;
			MeasureObject alcpMeasureObject = this.PocheDataManager.ActiveDataSet.GetMeasureObject(PocheObjectTypes.Margo,this.CurrentView);
			gcLayer.BindToMeasureObject(alcpMeasureObject);
			MucoGingivalLayer mcLayer = this.lm.layers.GetLayer(LayerType.MucoGingival) as MucoGingivalLayer;
			MeasureObject mucoMeasureObject = this.PocheDataManager.ActiveDataSet.GetMeasureObject(PocheObjectTypes.Muco,this.CurrentView);
			if(mcLayer!=null)
				mcLayer.BindToMeasureObject(mucoMeasureObject);
		}
		#region IPrintableControl Members
		public string DivName()
		{
			return "picture";
		}

		/// <summary>
		/// Writes the printable bitmap to a temporary file as BMP and appends an img tag that
		/// points to that path; the return value is always null.
		/// </summary>
		public object AsHtml( System.Text.StringBuilder sb )
		{
			System.Drawing.Bitmap image = this.GetPrintableBitmap();
			if( image != null ) 
			{ 
				string path = System.IO.Path.GetTempFileName();
				image.Save(path, System.Drawing.Imaging.ImageFormat.Bmp);
				System.Uri uri = new Uri(path);
				sb.Append(String.Format("<img width = 620 src = \"{0}\" /> <br><br><br>", path));
			}
			return null;
		}
		#endregion
	}
}
