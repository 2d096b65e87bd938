/*
 * A masked text box with a Verdana 7 font, a green frame and a white background frame, which
 * treats any text containing '@' as an email address. While the text is an address it turns blue,
 * and a double-click opens the shell's mailto handler for it. The field oldColor carries the
 * colour to restore when the '@' goes away.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Controls
{
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class MaskedTextBox : PrireRel.Controls.MaskedTextBox
    {
        /// <summary>
        /// Holds the colour that was in use before the text turned blue. Color.Empty means there is
        /// nothing waiting to be restored.
        /// </summary>
        private Color oldColor;

        protected override Font CreateFont()
        {
            return new Font("Verdana", 7.0f, FontStyle.Regular);
        }
        protected override Pen CreateFramePen()
        {
            return new Pen(Color.FromArgb(89, 216, 128));
        }
        protected override Pen CreateBackgroundFramePen()
        {
            return new Pen(System.Drawing.Color.FromArgb(255, 255, 255));
        }
        public MaskedTextBox()
        {
            this.TextChanged += new EventHandler(TextBox_TextChanged);
            this.MouseDown += new MouseEventHandler(TextBox_MouseDown);

        }
        void TextBox_MouseDown(object sender, MouseEventArgs e)
        {
            // e.Clicks above 1 catches a double-click. The mailto link has an empty subject and
            // body, so the mail program opens with only the recipient filled in.
            if (e.Clicks > 1 && isEmail)
               System.Diagnostics.Process.Start("mailto:" + this.Text + "?subject=" + "" + "&body=" + "");
        }
        void TextBox_TextChanged(object sender, EventArgs e)
        {
            if (isEmail)
            {
                // Without this guard, each keystroke in an address would save blue itself as the
                // old colour. Example: with black text, typing "a@b" saves black and turns the
                // text blue; typing more keeps black saved.
                if (ForeColor != System.Drawing.Color.Blue)
                    oldColor = ForeColor;
                ForeColor = System.Drawing.Color.Blue;
            }
            else
            {
                try
                {
                    // The colour is restored only once. Clearing oldColor afterwards means that
                    // later edits without '@' leave any newly set ForeColor alone.
                    if (!oldColor.IsEmpty)
                    {
                        ForeColor = oldColor;
                        oldColor = Color.Empty;
                    }
                }
                catch
                {
                }
            }
        }

        private bool isEmail
        {
            get
            {
                // An '@' anywhere in the text counts, so even "x@" is treated as an address.
                if (this.Text.IndexOf("@") > -1)
                    return true;
                else
                    return false;
            }
        }
    }
}
