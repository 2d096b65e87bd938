/*
 * Double-buffered panel that keeps the Graphics of the Paint event in progress, so callers can
 * draw onto the buffered surface during painting. Outside painting, Graphics() hands out a new
 * surface from CreateGraphics instead.
 */
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.Controls
{
    public class PanelWithDoubleBuffer : Panel
    {
        private Graphics BufferGraphics;

        public PanelWithDoubleBuffer()
        {
            this.SetStyle(ControlStyles.DoubleBuffer, true);
            this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);

            this.Paint += new System.Windows.Forms.PaintEventHandler(PanelWithDoubleBuffer_Paint);
        }

        private void PanelWithDoubleBuffer_Paint(object sender, System.Windows.Forms.PaintEventArgs e) 
        {
            // Clipping to the invalidated rectangle keeps drawing done through Graphics() inside
            // the area being repainted.
            BufferGraphics = e.Graphics;
            BufferGraphics.SetClip(e.ClipRectangle);
        }

        /// <summary>
        /// Outside painting, returns a new surface for the control.
        /// </summary>
        public Graphics Graphics()
        {
            return BufferGraphics ?? this.CreateGraphics();
        }

        protected override void WndProc(ref Message m)
        {
            // Base handling runs first and raises Paint, so the stored surface is available to
            // Paint handlers and is cleared only afterwards.
            base.WndProc(ref m);
            // The paint surface is disposed once painting ends.
            if (m.Msg == 0x000F || m.Msg == 0x0318)
                BufferGraphics = null;
        }
    }
}
