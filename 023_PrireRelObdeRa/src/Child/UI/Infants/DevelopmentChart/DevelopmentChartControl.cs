/*
 * Hosts a vertically scrolling stack of page controls between an optional fixed header and footer.
 * The constructor builds three docked panels. AddScrollablePage wraps each page in its own panel
 * and places it directly below the previous one, while AddNonScrollingHeader and
 * AddNonScrollingFooter fill the fixed strips. A Resize handler keeps every wrapper panel as wide
 * as the scroll area, so pages stretch horizontally while their heights and positions stay as
 * first set.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
	/// <summary>
	/// Summary description for DevelopmentChartControl.
	/// </summary>
	public class DevelopmentChartControl : System.Windows.Forms.UserControl
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        /// <summary>
        /// Wrapper panels of the scrollable pages, kept so the Resize handler can widen them again.
        /// </summary>
        private ArrayList _arlPages;
        /// <summary>
        /// Running top offset for the next page, growing by each page's height: pages 100 and 150
        /// high sit at 0 and 100, and the next one starts at 250.
        /// </summary>
        private int _intNextTop;
        private Panel _pnlHeader;
        private Panel _pnlMidlleScroller;
        private Panel _pnlFooter;

        public DevelopmentChartControl()
		{
			// This call is required by the Windows.Forms Designer.
            this.InitializeComponent();

            _arlPages = new ArrayList();
            _intNextTop = 0;

            _pnlHeader = new Panel();
            // Header and footer start at zero height, so they take no space until a control is
            // added to them.
            _pnlHeader.Height = 0;
            _pnlHeader.Dock = DockStyle.Top;

            _pnlMidlleScroller = new Panel();
            _pnlMidlleScroller.Dock = DockStyle.Fill;
            _pnlMidlleScroller.AutoScroll = true;

            _pnlFooter = new Panel();
            _pnlFooter.Height = 0;
            _pnlFooter.Dock = DockStyle.Bottom;

            // The fill panel comes first in the collection, so WinForms docks it last and it takes
            // only the space left over by the top header and the bottom footer.
            this.Controls.AddRange(new Control[]
            {
                _pnlMidlleScroller,
                _pnlHeader,
                _pnlFooter
            });

            this.Resize += new EventHandler(ctrlScrolControl_Resize);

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
			this.Name = "ctrlScrolControl";
            this.Size = new System.Drawing.Size(400, 152);
		}
		#endregion

        public void AddScrollablePage( Control page )
        {
            this.SuspendLayout();

            Panel newPanel = new Panel();
            newPanel.Top = _intNextTop;
            newPanel.Left = 0;
            newPanel.Height = page.Height;
            // The wrapper starts as wide as the scroller's client area, and the page docks to fill
            // it.
            newPanel.Width = _pnlMidlleScroller.ClientRectangle.Width;

            page.Dock = DockStyle.Fill;
            newPanel.Controls.Add( page );

            _pnlMidlleScroller.Controls.Add( newPanel );
            _arlPages.Add( newPanel );

            _intNextTop += page.Height;

            this.ResumeLayout();
        }

        public void AddNonScrollingHeader(Control page)
        {
            this.SuspendLayout();
  
            _pnlHeader.Controls.Add( page );
            page.Dock = DockStyle.Top;
            // The header takes the height of the control just added, not the sum of all controls
            // added to it.
            _pnlHeader.Height = page.Height;

            this.ResumeLayout();
        }

        public void AddNonScrollingFooter(Control page)
        {
            this.SuspendLayout();

            _pnlFooter.Controls.Add( page );
            page.Dock = DockStyle.Top;
            // As with the header, the footer height follows only the most recently added control.
            _pnlFooter.Height = page.Height;

            this.ResumeLayout();
        }

        private void ctrlScrolControl_Resize(object sender, EventArgs e)
        {
            this.SuspendLayout();

            foreach( Panel p in _arlPages )
            {
                // Only widths change here; the tops and heights set when the pages were added are
                // left as they were.
                p.Width = _pnlMidlleScroller.ClientRectangle.Width;
            }

            this.ResumeLayout();
        }
    }
}
