/*
 * Builds a graph control from a title, axis captions, colours, grid visibility and axis-title font
 * flags given at construction, and keeps them in protected fields. Both shorter constructors chain
 * into the fifteen-argument one, which runs InitializeComponent, copies the arguments into the
 * fields and then calls Init. Init must run last because it reads those fields. It replaces
 * whatever pane the base control created with a single PrireRelGraphPane and styles it. Only the
 * constructor calls Init, so changing the fields afterwards does not restyle the graph.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ZedGraph;
using PrireRel.Controls.Graph;
using Console=System.Console;

namespace PrireRel.Controls
{
    /// <summary>
    /// Graph control that swaps the default ZedGraph pane for an PrireRelGraphPane and styles it
    /// from colours and font flags given at construction.
    /// </summary>
    public class PrireRelGraphControl : ZedGraphControl
	{
        #region private fields
        protected System.Drawing.Color _colorPaneBorder;
        protected System.Drawing.Color _colorPaneBG;
        protected System.Drawing.Color _colorChartBorder;
        protected System.Drawing.Color _colorChartBG;
        protected System.Drawing.Color _colorAxisLine;
        protected System.Drawing.Color _colorGrid;
        protected System.Drawing.Color _colorTic;
        protected bool _majorGridIsVisible;
        protected bool _minorGridIsVisible;
        protected System.Drawing.Color _colorTextColor;
        protected string _title;
        protected string _xaxis;
        protected string _yaxis;
        protected bool _isBold;
        protected bool _isItalic;
        protected bool _isUnderline;
        #endregion

		/// <summary>
		/// Default blue preset: RGB(55,188,254) for the pane border, chart border and ticks,
		/// RGB(231,243,255) for the pane background and grid, a white chart, black text, both grids
		/// hidden and no bold, italic or underline.
		/// </summary>
		public PrireRelGraphControl() : 
            this(
            "Title", 
            "X Axis", 
            "Y Axis", 
            Color.FromArgb(55,188,254), 
            Color.FromArgb(231,243,255), 
            Color.FromArgb(55,188,254), 
            Color.FromArgb(255,255,255), 
            Color.FromArgb(231,243,255),
            false,
            false,
            Color.FromArgb(55,188,254),
            Color.FromArgb(0,0,0),
            false,
            false,
            false
             )
        {
		}

        /// <summary>
        /// Fans one border colour out to the pane border, chart border, grid and ticks, and through
        /// the main constructor to the axis lines as well. Text is black and bold, and both grids
        /// are hidden.
        /// </summary>
        public PrireRelGraphControl(string title, string xlabel, string ylabel, Color border, Color paneBG, Color chartBG) :
            this(
            title,
            xlabel,
            ylabel,
            border,
            paneBG,
            border,
            chartBG,
            border,
            false,
            false,
            border,
            Color.FromArgb(0,0,0),
            true,
            false,
            false
            )
        {
        }

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        public PrireRelGraphControl(string title, string xlabel, string ylabel, 
            Color colorPaneBorder, Color colorPaneBG, Color colorChartBorder,
            Color colorChartBG, Color colorGrid, bool majorGridIsVisible,
            bool minorGridIsVisible, Color colorTic, Color colorTextColor,
            bool subTextisBold, bool subTextisItalic, bool subTextisUnderline)
		{
			InitializeComponent();

            _title = title;
            _xaxis = xlabel;
            _yaxis = ylabel;
			_colorPaneBorder = colorPaneBorder;
			_colorPaneBG = colorPaneBG;
			_colorChartBorder = colorChartBorder;
			_colorChartBG = colorChartBG;
			// The axis line colour has no parameter of its own; it always follows the chart border
			// colour.
			_colorAxisLine = colorChartBorder;
			_colorGrid = colorGrid;
			_colorTic = colorTic;
			_majorGridIsVisible = majorGridIsVisible;
			_minorGridIsVisible = minorGridIsVisible;
			_colorTextColor = colorTextColor;
            _title = title;
            _xaxis = xlabel;
            _yaxis = ylabel;
            _isBold = subTextisBold;
            _isItalic = subTextisItalic;
            _isUnderline = subTextisUnderline;

            // Called after every field is assigned, because Init reads all of them when styling
            // the pane.
            Init();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(PrireRelGraphControl));
			this.AccessibleDescription = resources.GetString("$this.AccessibleDescription");
			this.AccessibleName = resources.GetString("$this.AccessibleName");
		}
		#endregion

        /// <summary>
        /// Replaces the control's panes with a single PrireRelGraphPane sized to the control, then
        /// applies the stored colours, grid visibility and axis-title fonts.
        /// </summary>
        private void Init()
        {
            //remove initial pane
            this.MasterPane.PaneList.Clear();

            //create new pane and set it in the middle
            Rectangle rect = new Rectangle(0, 0, this.Size.Width, this.Size.Height);
            // The pane takes the control's current Size and the stored title and captions, and
            // AxisChange, given a Graphics from the control, computes its first scales before it
            // is added.
            PrireRelGraphPane currentPane = new PrireRelGraphPane(rect, _title, _xaxis, _yaxis);
            Graphics g = this.CreateGraphics();
            currentPane.AxisChange(g);

            // The list was cleared above, so this is the only pane, and each GraphPane access
            // below targets it.
            this.MasterPane.PaneList.Add(currentPane);

            // Font sizes and pen widths stay fixed instead of scaling with the pane size.
            this.GraphPane.IsFontsScaled = false;
            this.GraphPane.IsPenWidthScaled = false;
            this.GraphPane.Fill = new Fill(_colorPaneBG);
            this.GraphPane.Border.Color = _colorPaneBorder;
            this.GraphPane.Chart.Fill = new Fill(_colorChartBG);
            this.GraphPane.Chart.Border.Color = _colorChartBorder;
            this.GraphPane.XAxis.Color = _colorAxisLine;
            this.GraphPane.XAxis.MajorTic.Color = _colorTic;
            this.GraphPane.XAxis.MinorTic.Color = _colorTic;
            // Each axis takes its grid settings from the same fields, so the X and Y blocks must
            // be kept in step.
            this.GraphPane.XAxis.MajorGrid.IsVisible = _majorGridIsVisible;
            this.GraphPane.XAxis.MajorGrid.Color = _colorGrid;
            this.GraphPane.XAxis.MinorGrid.IsVisible = _minorGridIsVisible;
            this.GraphPane.XAxis.MinorGrid.Color = _colorGrid;
            // Both axes get a fixed range of 0 to 100 rather than one taken from curve data.
            this.GraphPane.XAxis.Scale.Min = 0;
            this.GraphPane.XAxis.Scale.Max = 100;

            this.GraphPane.YAxis.Color = _colorAxisLine;
            this.GraphPane.YAxis.MajorTic.Color = _colorTic;
            this.GraphPane.YAxis.MinorTic.Color = _colorTic;
            this.GraphPane.YAxis.MajorGrid.IsVisible = _majorGridIsVisible;
            this.GraphPane.YAxis.MajorGrid.Color = _colorGrid;
            this.GraphPane.YAxis.MinorGrid.IsVisible = _minorGridIsVisible;
            this.GraphPane.YAxis.MinorGrid.Color = _colorGrid;
            this.GraphPane.YAxis.Scale.Min = 0;
            this.GraphPane.YAxis.Scale.Max = 100;
            
            // Text colour and font flags reach only the X and Y axis titles; the pane title keeps
            // its default font.
            FontSpec xFont = this.GraphPane.XAxis.Title.FontSpec;
            xFont.FontColor = _colorTextColor;
            xFont.IsBold = _isBold;
            xFont.IsItalic = _isItalic;
            xFont.IsUnderline = _isUnderline;
            FontSpec yFont = this.GraphPane.YAxis.Title.FontSpec;
            yFont.FontColor = _colorTextColor;
            yFont.IsBold = _isBold;
            yFont.IsItalic = _isItalic;
            yFont.IsUnderline = _isUnderline;

            // Recalculates the axes once every scale and style setting is in place.
            this.AxisChange();
        }
	}
}
