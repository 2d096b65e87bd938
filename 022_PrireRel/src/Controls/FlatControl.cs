namespace PrireRel.Controls
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Paints a combo box flat: a one-pixel border in BorderColor and, on the right, a drop-down
    /// button in ButtonColor (ButtonPressedColor while the list is open) with a double chevron
    /// glyph in GlyphColor (GlyphColorSelected while the box has focus). It listens to the
    /// control's window messages and paints after the control has painted itself.
    /// </summary>
    public class FlatControl : NativeWindow
    {
        public enum FlatControlStyle
        {
            FlatStylePrireRelDentist
        }

        private const int WM_PAINT = 15;
        private const int WM_NCPAINT = 133;
        private const int WM_SETFOCUS = 7;
        private const int WM_KILLFOCUS = 8;

        private Control _control;

        public FlatControlStyle Style = FlatControlStyle.FlatStylePrireRelDentist;
        public Color GlyphColor = Color.Black;
        public Color GlyphColorSelected = Color.Black;
        public Color ButtonColor = SystemColors.Control;
        public Color ButtonPressedColor = SystemColors.ControlDark;
        public Color BorderColor = SystemColors.ControlDark;

        public void Attach(Control control)
        {
            _control = control;
            AssignHandle(control.Handle);
        }

        public void Detach()
        {
            if (Handle != IntPtr.Zero)
            {
                ReleaseHandle();
            }
            _control = null;
        }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            switch (m.Msg)
            {
                case WM_PAINT:
                case WM_NCPAINT:
                case WM_SETFOCUS:
                case WM_KILLFOCUS:
                    Paint();
                    break;
            }
        }

        private void Paint()
        {
            if (_control == null || !_control.IsHandleCreated || _control.Width <= 0 || _control.Height <= 0)
            {
                return;
            }
            bool dropped = _control is System.Windows.Forms.ComboBox && ((System.Windows.Forms.ComboBox)_control).DroppedDown;
            using (Graphics gfx = Graphics.FromHwnd(_control.Handle))
            {
                Rectangle rcClient = new Rectangle(0, 0, _control.Width, _control.Height);
                using (Pen border = new Pen(BorderColor))
                {
                    gfx.DrawRectangle(border, 0, 0, rcClient.Width - 1, rcClient.Height - 1);
                }
                using (Pen inner = new Pen(_control.Enabled ? SystemColors.Window : SystemColors.Control))
                {
                    gfx.DrawRectangle(inner, 1, 1, rcClient.Width - 3, rcClient.Height - 3);
                }

                int buttonWidth = SystemInformation.VerticalScrollBarWidth;
                Rectangle rcButton = new Rectangle(rcClient.Width - 2 - buttonWidth, 2, buttonWidth, rcClient.Height - 4);
                using (Brush button = new SolidBrush(dropped ? ButtonPressedColor : ButtonColor))
                {
                    gfx.FillRectangle(button, rcButton);
                }
                DrawGlyph(gfx, rcButton, _control.Focused ? GlyphColorSelected : GlyphColor);
            }
        }

        private static void DrawGlyph(Graphics gfx, Rectangle rcButton, Color color)
        {
            int x = rcButton.X + rcButton.Width / 2;
            int y = rcButton.Y + rcButton.Height / 2;
            using (Pen p = new Pen(color, 1f))
            {
                gfx.DrawLine(p, x - 2, y - 2, x, y);
                gfx.DrawLine(p, x, y, x + 2, y - 2);
                gfx.DrawLine(p, x - 2, y + 2, x, y + 4);
                gfx.DrawLine(p, x, y + 4, x + 2, y + 2);
            }
        }
    }
}
