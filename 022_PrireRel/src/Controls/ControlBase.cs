/*
 * Gives a user control a one-pixel flat border in borderColor. CreateParams swaps the sunken
 * client edge for a plain window border. WndProc catches each non-client paint message, draws the
 * border through a window DC, and narrows the message's update region to the inner rectangle
 * before default processing runs.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.Controls
{
    /// <summary>
    /// 控件基类
    /// </summary>
    public class ControlBase : UserControl
    {
        private const int WS_EX_CLIENTEDGE = 0x200;
        private const int WS_BORDER = 0x800000;
        private const int WM_NCPAINT = 0x0085;
        private const uint DCX_WINDOW = 0x1;
        private const uint DCX_PARENTCLIP = 0x20;

        private bool needFlatBorder = true;
        private Color borderColor = Color.Red;

        public ControlBase()
        {
            InitializeComponent();

        }

      
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private System.ComponentModel.Container components = null;

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }

        #endregion


        /// <summary>
        /// WinForms reads this when the window handle is created, so the style chosen by
        /// needFlatBorder applies at handle creation.
        /// </summary>
        protected override CreateParams CreateParams
        {
            get
            {
                CreateParams cp = base.CreateParams;
                if (needFlatBorder)
                {
                    // clear WS_EX_CLIENTEDGE - remove the existing border
                    cp.ExStyle = cp.ExStyle & (~WS_EX_CLIENTEDGE);

                    // set WS_BORDER - add a new border
                    cp.Style = cp.Style & (~WS_BORDER);
                    cp.Style = cp.Style | WS_BORDER;
                }
                return cp;
            }
        }

        protected override void WndProc(ref Message m)
        {
            // DrawFlatNCBorder runs before base.WndProc so that the default non-client painting
            // receives the WParam region it has narrowed.
            if (m.Msg == WM_NCPAINT)
            {
                DrawFlatNCBorder(ref m);
            }
            base.WndProc(ref m);
        }

        private void DrawFlatNCBorder(ref Message msg)
        {
            {
                //1、获取句柄
                IntPtr hdc = msg.WParam;

                
                // WParam here is the update region handle, and the flags request a DC covering the
                // whole window, including the non-client area.
                IntPtr hdcPtr = NativeMethods.GetDCEx(msg.HWnd,hdc,DCX_WINDOW | DCX_PARENTCLIP);

                if (hdcPtr != System.IntPtr.Zero)
                {
                    //2、获取Graphics
                    using (Graphics g = Graphics.FromHdc(hdcPtr))
                    {
                        //3、画边框
                        Rectangle borderRect = new Rectangle(0, 0, Width, Height);

                        // Draws the outer one-pixel ring; for example, a 100x40 control gets its
                        // outline at x 0 and 99 and at y 0 and 39.
                        ControlPaint.DrawBorder(
                            g,
                            borderRect,
                            borderColor,
                            ButtonBorderStyle.Solid);

                        // 4、Exclude the inner rect from the update region.合并区
                        borderRect.Inflate(-1, -1);
                        // After Inflate(-1,-1), the 100x40 example becomes (1,1)-(99,39), a region
                        // that leaves out the border ring.
                        IntPtr hVisibleRegion = NativeMethods.CreateRectangleRegion(
                            borderRect.Left,
                            borderRect.Top,
                            borderRect.Right,
                            borderRect.Bottom);

                        // A WParam of 1 means the whole frame is being repainted, so the inner
                        // region replaces it; otherwise the existing region is intersected with it
                        // in place and the temporary region is freed.
                        if (hdc == (IntPtr)1)
                        {
                            msg.WParam = hVisibleRegion;
                        }
                        else
                        {
                            NativeMethods.CombineRegion(
                                hdc,
                                hdc,
                                hVisibleRegion,
                               NativeMethods.CombineRegionOptions.RGN_AND);
                            NativeMethods.DeleteObject(hVisibleRegion);
                        }
                    }
                    // 释放DC
                    msg.Result = (IntPtr)1;

                    NativeMethods.ReleaseDC(msg.HWnd, hdcPtr);
                }
                this.Invalidate();
            }
        }
    }
}
