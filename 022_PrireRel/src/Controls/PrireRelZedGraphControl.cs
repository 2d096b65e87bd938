/*
 * Builds a graph control styled from named colour presets instead of separate constructor
 * arguments. The constructor loads the designer settings, swaps the default pane for a
 * PrireRelGraphPane through init, and then applies a preset through setPrireRelStyle, which ends
 * with AxisChange. The colour properties are write-only, and each one pushes a single colour to
 * several pane elements. Title and the axis label properties read and write the pane's text and
 * repaint the control. All of them go through the typed GraphPane property, which reads the first
 * pane of MasterPane.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ZedGraph;
using PrireRel.Controls.Graph;
using Console = System.Console;

namespace PrireRel.Controls
{
    public class PrireRelZedGraphControl : ZedGraphControl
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
        protected string _xlabel;
        protected string _ylabel;
        protected bool _isBold;
        protected bool _isItalic;
        protected bool _isUnderline;
        #endregion

		/// <summary>
		/// Without an argument, the CybeTor preset is used.
		/// </summary>
		public PrireRelZedGraphControl() : this (graphStyle.CybeTor)
		{
		}

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// init must run before setPrireRelStyle, because every style setter goes through GraphPane,
		/// which expects MasterPane[0] to be an PrireRelGraphPane.
		/// </summary>
		public PrireRelZedGraphControl(graphStyle style)
		{
			// InitializeComponent sets Size from resources and init reads Size to size the new
			// pane, so InitializeComponent has to run first.
			InitializeComponent();

			init();
			setPrireRelStyle(style);
		}

        #region Public mutators
        /// <summary>
        /// Write-only: one colour goes to the pane border, the chart border, both axis lines and
        /// the major and minor ticks on both axes.
        /// </summary>
        public Color borderStyle
        {
            set
            {
                this.GraphPane.Border.Color = value;
                this.GraphPane.Chart.Border.Color = value;
                this.GraphPane.XAxis.Color = value;
                this.GraphPane.XAxis.MajorTic.Color = value;
                this.GraphPane.XAxis.MinorTic.Color = value;
                this.GraphPane.YAxis.Color = value;
                this.GraphPane.YAxis.MajorTic.Color = value;
                this.GraphPane.YAxis.MinorTic.Color = value;
            }
        }
        
        /// <summary>
        /// Setting the grid colour also makes all four grids visible, major and minor on both X and
        /// Y, and no member of this control hides them again.
        /// </summary>
        public Color gridColor
        {
            set
            {
                this.GraphPane.YAxis.MajorGrid.IsVisible = true;
                this.GraphPane.YAxis.MajorGrid.Color = value;
                this.GraphPane.YAxis.MinorGrid.IsVisible = true;
                this.GraphPane.YAxis.MinorGrid.Color = value;
                this.GraphPane.XAxis.MajorGrid.IsVisible = true;
                this.GraphPane.XAxis.MajorGrid.Color = value;
                this.GraphPane.XAxis.MinorGrid.IsVisible = true;
                this.GraphPane.XAxis.MinorGrid.Color = value;
            }
        }

        /// <summary>
        /// Recolours the X axis, Y axis and pane titles, and always sets bold on and italic and
        /// underline off, whatever they were before.
        /// </summary>
        public Color textStyle
        {
            set
            {
                FontSpec xfs = this.GraphPane.XAxis.Title.FontSpec;
                xfs.FontColor = value;
                xfs.IsBold = true;
                xfs.IsItalic = false;
                xfs.IsUnderline = false;
                FontSpec yfs = this.GraphPane.YAxis.Title.FontSpec;
                yfs.FontColor = value;
                yfs.IsBold = true;
                yfs.IsItalic = false;
                yfs.IsUnderline = false;
                FontSpec tfs = this.GraphPane.Title.FontSpec;
                tfs.FontColor = value;
                tfs.IsBold = true;
                tfs.IsItalic = false;
                tfs.IsUnderline = false;
            }
        }

        public string Title
        {
            set
            {
                // Unlike the colour setters, each text setter calls Refresh, so the new caption is
                // repainted at once.
                GraphPane.Title.Text = value;
                this.Refresh();
            }
            get
            {
                return GraphPane.Title.Text;
            }
        }
        public string XAxisLabel
        {
            set
            {
                GraphPane.XAxis.Title.Text = value;
                this.Refresh();
            }
            get
            {
                return GraphPane.XAxis.Title.Text;
            }
        }

        public string YAxisLabel
        {
            set
            {
                GraphPane.YAxis.Title.Text = value;
                this.Refresh();
            }
            get
            {
                return GraphPane.YAxis.Title.Text;
            }
        }

        public Color paneBG
        {
            set
            {
                // A new Fill built from the colour replaces whatever fill the pane had before.
                this.GraphPane.Fill = new Fill(value);
            }
        }
        public Color chartBG
        {
            set
            {
                this.GraphPane.Chart.Fill = new Fill(value);
            }
        }
        /// <summary>
        /// Only forwards to the base property and adds no behaviour of its own.
        /// </summary>
        public new System.Windows.Forms.ContextMenu ContextMenu
        {
            get { return base.ContextMenu; }
            set { base.ContextMenu = value; }
        }
        #endregion
        /// <summary>
        /// Hides the base GraphPane with a typed one; the cast throws if pane 0 is anything other
        /// than an PrireRelGraphPane, so init must have replaced it first.
        /// </summary>
        public PrireRelGraphPane GraphPane
        {
            get { return (PrireRelGraphPane)MasterPane[0]; ; }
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(PrireRelZedGraphControl));
			this.AccessibleDescription = ((string)(resources.GetObject("$this.AccessibleDescription")));
			this.AccessibleName = ((string)(resources.GetObject("$this.AccessibleName")));
			this.AutoScroll = ((bool)(resources.GetObject("$this.AutoScroll")));
			this.AutoScrollMargin = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMargin")));
			this.AutoScrollMinSize = ((System.Drawing.Size)(resources.GetObject("$this.AutoScrollMinSize")));
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.Enabled = ((bool)(resources.GetObject("$this.Enabled")));
			this.Font = ((System.Drawing.Font)(resources.GetObject("$this.Font")));
			this.ImeMode = ((System.Windows.Forms.ImeMode)(resources.GetObject("$this.ImeMode")));
			this.Location = ((System.Drawing.Point)(resources.GetObject("$this.Location")));
			this.Name = "PrireRelZedGraphControl";
			this.RightToLeft = ((System.Windows.Forms.RightToLeft)(resources.GetObject("$this.RightToLeft")));
			this.Size = ((System.Drawing.Size)(resources.GetObject("$this.Size")));

		}
		#endregion

				#region enums
		/// <summary>
		/// Preset colour themes; setPrireRelStyle ignores values that are not listed here.
		/// </summary>
		public enum graphStyle
		{
			ObdeRa = 0,
			CybeTor = 1
		}
		#endregion

		#region private methods

		/// <summary>
		/// Swaps the default pane for an PrireRelGraphPane with placeholder titles; the Title and
		/// axis label properties replace them later.
		/// </summary>
		private void init()
		{
			//remove initial pane
			this.MasterPane.PaneList.Clear();
                                 
			//create new pane and set it in the middle
			Rectangle rect = new Rectangle(0, 0, this.Size.Width, this.Size.Height);
			PrireRelGraphPane currentPane = new PrireRelGraphPane(rect, "Title", "X axis", "Y axis");
			// AxisChange needs a Graphics, taken here from the control, to compute the new pane's
			// first scales.
			Graphics g = this.CreateGraphics();
			currentPane.AxisChange(g);
			this.MasterPane.PaneList.Add(currentPane);

			// Keeps fonts and pen widths at a fixed size however large the pane becomes.
			this.GraphPane.IsFontsScaled = false;
			this.GraphPane.IsPenWidthScaled = false;
		}

		/// <summary>
		/// Wraps AxisChange so that every style change ends with the axes recalculated.
		/// </summary>
		private void refreshGraph()
		{
			this.AxisChange();
		}

		/// <summary>
		/// This is public, so a caller can switch themes after construction, but each preset
		/// overwrites only what its own setters cover.
		/// </summary>
		public void setPrireRelStyle(graphStyle style)
		{
			// A value outside the two listed cases matches neither branch, so no colours change,
			// but the axes are still recalculated below.
			switch(style)
			{
				case graphStyle.ObdeRa:
					setObdeRaStyle();
					break;
				case graphStyle.CybeTor:
					setCybeTorStyle();
					break;
			}
			refreshGraph();
		}

		/// <summary>
		/// Sets the borders, title text, both backgrounds and the grid; the grid setter also makes
		/// every grid visible.
		/// </summary>
		private void setObdeRaStyle()
		{
			this.borderStyle = System.Drawing.Color.FromArgb(89,216,128);
			this.textStyle = System.Drawing.Color.FromArgb(0,0,0);
			this.paneBG = System.Drawing.Color.FromArgb(223,242,219);
			this.chartBG = System.Drawing.Color.FromArgb(245,252,242);
			this.gridColor = System.Drawing.Color.FromArgb(89,216,128);
		}

		/// <summary>
		/// Sets no grid colour, so the grids keep their current state: after switching from ObdeRa
		/// to CybeTor, the green grid that ObdeRa made visible stays visible.
		/// </summary>
		private void setCybeTorStyle()
		{
			this.borderStyle = System.Drawing.Color.FromArgb(55,188,254);
			this.textStyle = System.Drawing.Color.FromArgb(0,0,0);
			this.paneBG = System.Drawing.Color.FromArgb(231,243,255);
            this.chartBG = System.Drawing.Color.FromArgb(255, 255, 255);
        }

        #endregion
    }
}
