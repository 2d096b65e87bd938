/*
 * A bordered panel whose background shows the chosen color. Clicking it opens a color dialog that
 * starts at the current color, and accepting a different color repaints the panel and raises
 * ColorChanged. The Color and ColorAsHexString properties read and write the same BackColor
 * directly and repaint, but neither of them raises ColorChanged; only the click path does.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

namespace PrireRel.Controls
{ 
    public class ColorPickerPanel : Panel
    {

        #region Private fields
        private System.ComponentModel.IContainer components = null;
        internal System.Windows.Forms.ColorDialog ColorDialog1;
        #endregion
        #region Constructor & Dispose
        public ColorPickerPanel()
        {
            InitializeComponent();
            this.Click += new EventHandler(ClickHandler);
            this.BorderStyle = BorderStyle.FixedSingle;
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
        #endregion

        #region Events
        public event EventHandler<ColorPickerPanelColorChangedEventArgs> ColorChanged;
        protected virtual void OnColorChanged(ColorPickerPanelColorChangedEventArgs e)
        {
            if (ColorChanged != null)
            {
                ColorChanged(this, e);
            }
        }
        private void ClickHandler(object sender, EventArgs e)
        {
            // Seeds the dialog with the current color, so the user starts from what the panel
            // already shows.
            ColorDialog1.Color = this.BackColor;
            if (ColorDialog1.ShowDialog(this) == DialogResult.OK)
            {
                // should we raise an event?
                if (!ColorDialog1.Color.Equals(this.BackColor))
                {
                    // The event fires only when the accepted color differs from the old one;
                    // pressing OK on the same color repaints nothing and raises nothing.
                    BackColor = ColorDialog1.Color;
                    Refresh();
                    OnColorChanged(new ColorPickerPanelColorChangedEventArgs(BackColor));
                }
            }
        }
        #endregion

        #region Microsoft stuff

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.ColorDialog1 = new System.Windows.Forms.ColorDialog();
        }
        #endregion

        /// <summary>
        /// Color shown by the panel.
        /// </summary>
        public Color Color
        {
            get { return BackColor; }
            set
            {
                BackColor = value;
                Refresh();
            }
        }

        public string ColorAsHexString
        {
            get
            {
                string hex_R;
                string hex_G;
                string hex_B;

                // Convert.ToString(byte, 16) gives lowercase hex without padding, so R = 10 gives
                // "a", which is padded to "0a"; R=10, G=255, B=0 returns "0aff00".
                hex_R = Convert.ToString(BackColor.R, 16);

                if (hex_R.Length == 1)
                {
                    hex_R = "0" + hex_R;
                }

                hex_G = Convert.ToString(BackColor.G, 16);

                if (hex_G.Length == 1)
                {
                    hex_G = "0" + hex_G;
                }

                hex_B = Convert.ToString(BackColor.B, 16);

                if (hex_B.Length == 1)
                {
                    hex_B = "0" + hex_B;
                }

                return (hex_R + hex_G + hex_B);
            }

            // Accepts exactly six hex digits, two per channel in R, G, B order; null, empty or any
            // other length leaves the color unchanged.
            set
            {
                // input format is FFFFFF converted from hex to rgb

                if (value == null)
                {
                }
                else if (value == "")
                {
                }
                else if (value.Length != 6)
                {
                }
                else
                {
                    try
                    {
                        // "1A2B3C" gives R=26, G=43, B=60 with full alpha. A non-hex pair throws
                        // FormatException before BackColor is assigned, and the catch swallows it,
                        // so the color stays as it was and nothing is repainted.
                        BackColor = Color.FromArgb(
                            int.Parse(value.Substring(0, 2), System.Globalization.NumberStyles.HexNumber),
                            int.Parse(value.Substring(2, 2), System.Globalization.NumberStyles.HexNumber), 
                            int.Parse(value.Substring(4, 2), System.Globalization.NumberStyles.HexNumber));
                        Refresh();
                    }
                    catch (Exception)
                    {
                    }
                }
            }
        }

    }
}
