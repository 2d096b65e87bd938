using System;
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.Controls
{
    public class Line : Control
    {
        public Line()
        {
            InitializeComponent();
            // The line is only decorative, so it is kept out of the tab order.
            TabStop = false;
        }

        protected override void OnPaint( PaintEventArgs pe )
        {
            base.OnPaint( pe );
            // Create pen.
            System.Drawing.Pen myPen = new Pen( System.Drawing.Color.FromArgb(55, 188, 254) );
            // Only one of w and h is non-zero, so the line runs along the top or left edge. A
            // square control draws a vertical line.
            int w = 0, h=0;
            //如果为横线
            if( this.Width > this.Height )
                w = this.Width;
            else
                h = this.Height;

            // Create coordinates of points that define line.
            pe.Graphics.DrawLine( myPen, new System.Drawing.Point(0, 0), new Point(w , h ) );
            
            

        }
        protected override void OnResize( EventArgs e )
        {
            // Each resize clamps the thickness to one pixel. For example, 200x30 becomes 200x1.
            // The resize this triggers finds the size already clamped.
            if( this.Width > this.Height )
                this.Height = 1;
            else
                this.Width = 1;
            base.OnResize( e );
        }

        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing && components != null )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }
        #endregion
        #endregion
    }
}
