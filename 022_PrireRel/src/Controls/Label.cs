using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Security.Permissions;
using System.Security.Policy;

namespace PrireRel.Controls {
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class Label : System.Windows.Forms.Label {
        #region variables
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        private Color _BorderColour = SystemColors.WindowFrame;
        private BorderStyle _BorderStyle = BorderStyle.None;
        [System.Runtime.InteropServices.DllImport("user32.dll")]
        private static extern IntPtr GetWindowDC(IntPtr hwnd);
        [System.Runtime.InteropServices.DllImport("user32.dll")]
        private static extern int ReleaseDC(IntPtr hwnd, IntPtr hdc);

        private const int WM_NCPAINT = 0x85;
        #endregion
        // Paint event handler
        protected override void OnPaint(PaintEventArgs e)
        {   
            // Let the drawing finish first
            base.OnPaint(e);
            // Only FixedSingle gets a border; other styles draw none.
            if ((BorderStyle == BorderStyle.FixedSingle))
            {

                // The window DC covers the whole window. The Graphics is disposed before ReleaseDC
                // so the DC is not released while still in use.
                // Where user32 lacks GetWindowDC (Mono) the label is left as the base painted it.
                IntPtr hdc;
                try { hdc = GetWindowDC(this.Handle); }
                catch (EntryPointNotFoundException) { return; }
                Graphics g = Graphics.FromHdc(hdc);
                // Line width in pixels on each of the four sides.
                int region = 1;
                // Now draw the border
                ControlPaint.DrawBorder(g, new Rectangle(0, 0, this.Width, this.Height), BorderColor, region, ButtonBorderStyle.Solid, BorderColor, region, ButtonBorderStyle.Solid, BorderColor, region, ButtonBorderStyle.Solid, BorderColor, region, ButtonBorderStyle.Solid);

                g.Dispose();
                ReleaseDC(this.Handle, hdc);
            }

        }

        #region staffs
        protected virtual void SetupMode () {
            // Set the foreground colour

            this.ForeColor = Color.FromArgb(85, 85, 85);

        }

        public Label () {
            SetupMode();
            // Transparent so the parent's background shows through.
            this.BackColor = Color.Transparent;
            // A graphics based border is used instead of the Windows style border
            base.BorderStyle = BorderStyle.None;
        }

        // Font changed event handler
        protected override void OnFontChanged(EventArgs e) {
            // Any font set in code or the designer is replaced with Verdana 8 regular, and the
            // base handler is not called. Where Verdana is missing the replacement differs from the
            // font asked for and would change again without end, so the own change is skipped.
            if (_replacingFont) return;
            _replacingFont = true;
            this.Font = new Font("Verdana", 8F, FontStyle.Regular);
            _replacingFont = false;
        }

        private bool _replacingFont;

        [DefaultValue(typeof(Color), "WindowFrame"),
        Category("Appearance"),
        Description("The border color used to paint the control.")]
        public Color BorderColor
        {
            get
            {
                return _BorderColour;
            }

            set
            {
                _BorderColour = value;
                // Repaints so the border picks up the new colour.
                Invalidate();
            }
        }

        // Visual style to paint the border
        public override BorderStyle BorderStyle
        {
            get
            {
                // Kept in a separate field while base.BorderStyle stays None, so Windows draws no
                // border of its own.
                return _BorderStyle;
            }

            set
            {
                _BorderStyle = value;
                Invalidate();
            }
        }
        #endregion

    }

}
