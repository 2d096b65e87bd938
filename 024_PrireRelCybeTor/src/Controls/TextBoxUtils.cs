/*
 * Measures the bounds a string occupies when drawn in a font on a graphics surface.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls
{
    public class TextBoxUtils
    {
        public static System.Drawing.RectangleF MeasureString(string text, System.Drawing.Graphics graphics, System.Drawing.Font font)
        {
            if (text == string.Empty)
            {
                return RectangleF.Empty;
            }
            StringFormat format1 = new StringFormat();
            // The whole text is one character range laid out in a 1000 by 1000 box, so text wider
            // than that wraps and the bounds cover the wrapped lines.
            RectangleF layout = new RectangleF(0f, 0f, 1000f, 1000f);
            CharacterRange[] ranges1 = new CharacterRange[] { new CharacterRange(0, text.Length) };
            format1.SetMeasurableCharacterRanges(ranges1);
            layout = graphics.MeasureCharacterRanges(text, font, layout, format1)[0].GetBounds(graphics);

            return layout; 
        }
    }
}
