/*
 * A tab control whose tab buttons use a green frame. The selected tab has bold 8 pt orange text on
 * white; the other tabs have bold 7 pt blue-grey text on pale green. DrawTabButton paints one tab
 * header in this order: it measures the caption, takes the tab's rectangle, draws a shadow under a
 * selected tab, then the fill, the frame and the text, and returns the next X. The fonts, pens and
 * brushes come from the Get… overrides, which build new objects each time, and DrawTabButton
 * disposes of them in using blocks.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Controls
{
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class TabControl : PrireRel.Controls.TabControl
    {
        public TabControl()
            : base()
        {
        }

        protected override Font GetTabButtonFontSelected()
        {
            return new Font("Verdana", 8f, FontStyle.Bold);
        }
        protected override Font GetTabButtonFont()
        {
            return new Font("Verdana", 7f, FontStyle.Bold);
        }
        protected override Color SelectedTabBackGroundColor { get { return System.Drawing.Color.FromArgb(255, 255, 255); } }
        protected override Pen GetTabButtonFramePenSelected()
        {
            return new Pen(System.Drawing.Color.FromArgb(89, 216, 128));
        }
        protected override Pen GetTabButtonFramePen()
        {
            return new Pen(System.Drawing.Color.FromArgb(89, 216, 128));
        }
        protected override SolidBrush GetTabButtonFontBrushSelected()
        {
            return new SolidBrush(System.Drawing.Color.FromArgb(255, 120, 0));
        }
        protected override SolidBrush GetTabButtonFontBrush()
        {
            return new SolidBrush(System.Drawing.Color.FromArgb(80, 126, 148));
        }
        protected override SolidBrush GetTabButtonBackgroundBrush()
        {
            return new SolidBrush(System.Drawing.Color.FromArgb(248, 254, 245));
        }
        protected override SolidBrush GetTabButtonBackgroundBrushSelected()
        {
            return new SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255));
        }
        protected override Pen GetFramePen()
        {
            return new Pen(System.Drawing.Color.FromArgb(89, 216, 128));
        }

        /// <summary>
        /// The returned X + r.Width lets the caller place the next tab. Drawing itself is
        /// positioned from r.X, which comes from GetTabRect, not from the X passed in.
        /// </summary>
        protected override int DrawTabButton(Graphics g, TabPage tp, int X, bool Selected)
        {
            SizeF s = new SizeF();

            // Find page header size
            if (Selected)
            {
                using (Font f = GetTabButtonFontSelected())
                {
                    // Ampersands are removed before measuring, so they do not add to the width
                    // used for centering. The text actually drawn is still tp.Text.
                    s = g.MeasureString(tp.Text.Replace("&", ""), f);
                }
            }
            else
            {
                using (Font f = GetTabButtonFont())
                {
                    s = g.MeasureString(tp.Text.Replace("&", ""), f);
                }
            }

            // Set header rectangle
            Rectangle r = GetTabRect(TabPages.IndexOf(tp));

            // A tab that starts within 10 pixels of the left edge is stretched to start at 0, and
            // its right edge stays where it was. Example: X 4 and Width 80 become X 0 and Width
            // 84.
            if (r.X < 10)
            {
                r.Width += r.X;
                r.X = 0;

                r.Width = r.Width;
            }

            // Only tabs whose right edge lies more than 2 pixels in are painted. Other tabs still
            // advance X at the end.
            if (r.X + r.Width > 2)
            {
                int indent = 3;
                int height = r.Height - 1;

                int shadow = 2;

                // Center Tab Text
                float txtOffsetF = (r.Width - s.Width - indent) / 2f;

                int txtOffset = 0;
                // txtOffset is passed to GetPath as a shape value, and it differs between the
                // selected tab (20) and the other tabs (17).
                if (Selected)
                {
                    txtOffset = 20;
                }
                else
                {
                    txtOffset = 17;
                }

                // Only the selected tab gets a shadow. Its rectangle is shifted right and widened
                // by 2 pixels and filled with a black brush of alpha 20. The rectangle is then
                // restored before the real fill.
                if (Selected == true && shadow > 0)
                {
                    r.X += shadow;
                    r.Width += shadow;

                    if (Selected == true)
                    {
                        // The shadow path is built one pixel shorter, and the height is restored
                        // right after.
                        r.Height -= 1;
                        using (SolidBrush b = new SolidBrush(Color.FromArgb(20, 0, 0, 0)))
                        {
                            g.FillPath(b, GetPath(r, false, Selected, txtOffset + shadow - 1, height, indent));
                        }
                        r.Height += 1;
                    }
                    else
                    {
                        using (SolidBrush b = new SolidBrush(Color.FromArgb(20, 0, 0, 0)))
                        {
                            g.FillPath(b, GetPath(r, false, Selected, txtOffset + shadow, height, indent));
                        }
                    }

                    // Undoing the shift makes the fill and the frame use the tab's real rectangle.
                    r.X -= shadow;
                    r.Width -= shadow;
                }

                if (Selected == true)
                {
                    // Fill, then frame, then text, so the outline lies over the background and the
                    // caption lies over both. GetPath is called with false for the filled shape
                    // and true for the outline.
                    using (Brush b = GetTabButtonBackgroundBrushSelected())
                    {
                        g.FillPath(b, GetPath(r, false, Selected, txtOffset, height, indent));
                    }

                    using (Pen p = GetTabButtonFramePenSelected())
                    {
                        g.DrawPath(p, GetPath(r, true, Selected, txtOffset, height, indent));
                    }

                    // Grid-fitted text without anti-aliasing. The setting stays on the shared
                    // Graphics for whatever is drawn after it.
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit;
                    using (Brush b = GetTabButtonFontBrushSelected())
                    {
                        using (Font f = GetTabButtonFontSelected())
                        {
                            // Text is drawn at a fixed y of 10, with x = r.X + half of the width
                            // left over after the text and the indent. Example: a width of 100,
                            // text 60 wide and an indent of 3 give 18.5, and Convert.ToInt32
                            // rounds that to the even 18.
                            g.DrawString(tp.Text, f, b, r.X + Convert.ToInt32(txtOffsetF), 10, SF);
                            return X + r.Width;
                        }
                    }
                }
                else
                {
                    using (Brush b = GetTabButtonBackgroundBrush())
                    {
                        g.FillPath(b, GetPath(r, false, Selected, txtOffset, height, indent));
                    }

                    using (Pen p = GetTabButtonFramePen())
                    {
                        g.DrawPath(p, GetPath(r, true, Selected, txtOffset, height, indent));
                    }
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit;
                    using (Brush b = GetTabButtonFontBrush())
                    {
                        using (Font f = GetTabButtonFont())
                        {
                            g.DrawString(tp.Text, f, b, r.X + Convert.ToInt32(txtOffsetF), 10, SF);
                            return X + r.Width;
                        }
                    }
                }
            }
            // Tabs skipped by the edge check still move X forward by their width.
            return X + r.Width;
        }
    }
}
