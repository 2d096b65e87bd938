/*
 * Builds a ZedGraph control that shows a single TMGraphPane: the constructor empties the master
 * pane list, adds the new pane, turns off font and pen scaling, and applies a light blue fill with
 * blue border and axes and black axis titles. The Title and axis label properties read and write
 * the pane's text and repaint at once. GraphPane casts the master pane's first entry, so it relies
 * on the constructor having put a TMGraphPane there. TMGraphLineItem is a LineItem built on a
 * TMGraphPointPairList.
 */
using System.Drawing;
using System.Resources;
using System.Windows.Forms;
using ZedGraph;


namespace PrireRel.CybeTor.Controls.Graph
{
	/// <summary>
	/// Graph control holding a single TMGraphPane.
	/// </summary>
	[ToolboxBitmap(typeof(System.Windows.Forms.Form))]
	public class TMGraphControl : ZedGraphControl
	{
		//UI Related					
		protected Fill _zgFillGraphPane;
		protected Fill _zgFillAxisFill;
		protected Color _colorGraphPane;
		protected Color _colorAxisRect;
		protected Color _colorTextColor;
		protected Color _colorAxisLine;
		protected Color _colorMajorGrid;
		protected Color _colorMinorGrid;
		protected System.Drawing.SolidBrush _brshGraphPane;
		protected System.Drawing.SolidBrush _brshAxisRect;

		private void InitializeComponent()
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(TMGraphControl));
			//
			// TMGraphControl
			//
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "TMGraphControl";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));
		}

		/// <summary>
		/// Supplies a placeholder title and the axis labels "x" and "y".
		/// </summary>
		public TMGraphControl() : this("[Title]", "x", "y")
		{
		}

		/// <summary>
		/// Graph constructor. Empty labels may be passed.
		/// </summary>
		/// <param name="title">Title of the graph (may be empty).</param>
		/// <param name="xlabel">X-Axis label (may be empty).</param>
		/// <param name="ylabel">Y-Axis label (may be empty).</param>
		public TMGraphControl(string title, string xlabel, string ylabel)
		{
			// Clearing first makes the new pane index 0, which the GraphPane property reads;
			// otherwise any pane the base control created would sit there instead.
			MasterPane.PaneList.Clear();

			// The pane rectangle takes the control's size at construction time.
			TMGraphPane graphPane = new TMGraphPane(
				new Rectangle(0, 0, Size.Width, Size.Height), title, xlabel, ylabel);

			// what gets shown
			Graphics g = CreateGraphics();
			// Computes the axis scale ranges before the pane is added and shown.
			graphPane.AxisChange(g);

			// add graph to master pane as only one
			MasterPane.PaneList.Add(graphPane);

			// values are actual pixels, don't autoscale.
			GraphPane.IsFontsScaled = false;
			GraphPane.IsPenWidthScaled = false;

			// graph colors
			_colorGraphPane = Color.FromArgb(231, 243, 255);
			_zgFillGraphPane = new Fill(_colorGraphPane);
			GraphPane.Fill = _zgFillGraphPane;

			_colorAxisRect = Color.FromArgb(231, 243, 255);
			_zgFillAxisFill = new Fill(_colorAxisRect);
			GraphPane.Fill = _zgFillAxisFill;
			_colorTextColor = Color.FromArgb(0, 0, 0);
			_colorAxisLine = Color.FromArgb(55, 188, 254);
			// The border reuses the axis-line color.
			GraphPane.Border.Color = _colorAxisLine;

			// axis label font
			GraphPane.XAxis.Color = _colorAxisLine;
			// The assignments below edit the axis title's FontSpec object in place.
			FontSpec fontSpec = GraphPane.XAxis.Title.FontSpec;
			fontSpec.FontColor = _colorTextColor;
			fontSpec.IsBold = false;
			fontSpec.IsItalic = false;
			fontSpec.IsUnderline = false;

			GraphPane.YAxis.Color = _colorAxisLine;
			fontSpec = GraphPane.YAxis.Title.FontSpec;
			fontSpec = GraphPane.YAxis.Title.FontSpec;
			fontSpec.FontColor = _colorTextColor;
			fontSpec.IsBold = false;
			fontSpec.IsItalic = false;
			fontSpec.IsUnderline = false;

			// recalc scales and redraw graph view
			AxisChange();
			Refresh();
		}
		#region Methods and Properties

		public string Title
		{
			get { return GraphPane.Title.Text; }
			set
			{
				GraphPane.Title.Text = value;
				// Repaints right away so the new text shows without waiting for another redraw.
				Refresh();
			}
		}

		public string XAxisLabel
		{
			get { return GraphPane.XAxis.Title.Text; }
			set
			{
				GraphPane.XAxis.Title.Text = value;
				Refresh();
			}
		}

		public string YAxisLabel
		{
			get { return GraphPane.YAxis.Title.Text; }
			set
			{
				GraphPane.YAxis.Title.Text = value;
				Refresh();
			}
		}

		new public System.Windows.Forms.ContextMenu ContextMenu
		{
			get { return base.ContextMenu; }
			set { base.ContextMenu = value; }
		}

		new public TMGraphPane GraphPane
		{
			// Throws an InvalidCastException if index 0 holds anything but a TMGraphPane.
			get { return ((TMGraphPane)MasterPane[0]); }
		}

		#endregion
	}

	/// <summary>
	/// Small helper line curve built on a TMGraphPointPairList.
	/// </summary>
	public class TMGraphLineItem : LineItem
	{
		public TMGraphLineItem(string label)
			: base(label)
		{
		}

		/// <summary>
		/// Starts with an empty point list, so points can be added after the curve exists.
		/// </summary>
		public TMGraphLineItem(string label, System.Drawing.Color color, SymbolType symbolType)
			: this(label, new TMGraphPointPairList(), color, symbolType)
		{
		}

		public TMGraphLineItem(string label, TMGraphPointPairList points,
			System.Drawing.Color color, SymbolType symbolType)
			: base(label, points, color, symbolType)
		{
		}
	}
}
