using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.Controls
{
    /// <summary>
    /// 拥有双缓冲的Control
    /// </summary>
    public class ControlWithDoubleBuffer : UserControl
    {
        private Graphics BufferGraphics;

        public ControlWithDoubleBuffer()
        {
            // AllPaintingInWmPaint skips background erasing. Together with DoubleBuffer, this
            // stops the flicker between erasing and painting.
            this.SetStyle(ControlStyles.DoubleBuffer, true);
            this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);//双缓冲
            this.Resize += new EventHandler(ControlWithDoubleBuffer_Resize);
        }

        public Graphics Graphics()
        {
            return BufferGraphics ?? this.CreateGraphics();
        }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            // The paint surface is disposed once painting ends.
            if (m.Msg == 0x000F || m.Msg == 0x0318)
                BufferGraphics = null;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            
            base.OnPaint(e);
            // Outside painting, Graphics() returns a new surface for the control.
            BufferGraphics = e.Graphics;
            BufferGraphics.SetClip(e.ClipRectangle);
        }
        
        /// <summary>
        /// 缩放时通知自已重绘，如果不调用Invalidate()无法触发OnPaint
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ControlWithDoubleBuffer_Resize(object sender, EventArgs e)
        {
            this.Invalidate();
        }
    }
}
