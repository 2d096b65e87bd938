/*
 * Carries the newly accepted color to ColorPickerPanel's ColorChanged handlers.
 */
using System.Drawing;

namespace PrireRel.Controls
{
    public class ColorPickerPanelColorChangedEventArgs : System.EventArgs
    {
        public Color Color { get; set; }

        public ColorPickerPanelColorChangedEventArgs(Color color)
        {
            this.Color = color;
        }
    }
}
