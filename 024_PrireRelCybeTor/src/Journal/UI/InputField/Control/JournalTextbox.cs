/*
 * A RichTextBox subclass that reads and writes the underline style and underline color of the
 * current selection, and can mark text with a thick red underline as an error. It does this by
 * sending character-format messages to the native rich edit control. Style and color share one
 * byte: the style sits in the low four bits and the color in the high four bits. Each setter reads
 * the other property first, so changing one keeps the other. A None style always forces the color
 * to Black.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.InputField.Control
{
    internal class JournalTextBox : RichTextBox
    {
        private int CFM_UNDERLINETYPE = 0x00800000;
        private int EM_SETCHARFORMAT = 1092;
        private int EM_GETCHARFORMAT = 1082;
        private int SCF_SELECTION = 1;    
        /// <summary>
        /// Color values fill the high four bits so they can be ORed with a style, e.g. Red (0x50) |
        /// Thick (9) gives 0x59.
        /// </summary>
        public enum UnderlineColor
        {
            Black = 0x00,
            Blue = 0x10,
            Cyan = 0x20,
            LimeGreen = 0x30,
            Magenta = 0x40,
            Red = 0x50,
            Yellow = 0x60,
            White = 0x70,
            DarkBlue = 0x80,
            DarkCyan = 0x90,
            Green = 0xA0,
            DarkMagenta = 0xB0,
            Brown = 0xC0,
            OliveGreen = 0xD0,
            DarkGray = 0xE0,
            Gray = 0xF0
        }

        public enum UnderlineStyle
        {
            None = 0,
            Normal = 1,
            Word = 2,
            DoubleD = 3,
            Dotted = 4,
            Dash = 5,
            DashDot = 6,
            DashDotDot = 7,
            Wave = 8,
            Thick = 9,
            HairLine = 10,
            DoubleWave = 11,
            HeavyWave = 12,
            LongDash = 13
        }

        /// <summary>
        /// The style is set before the color because the color setter reads the current style and
        /// would store Black while it is still None. Turning the mode off sets None, which also
        /// resets the color to Black.
        /// </summary>
        public void ErrorMode(bool setting)
        {
            if (setting)
            {
                SelectionUnderlineStyle = UnderlineStyle.Thick;
                SelectionUnderlineColor = UnderlineColor.Red;
            }
            else
            {
                SelectionUnderlineStyle = UnderlineStyle.None;
            }
        }
        /// <summary>
        /// Gets or sets the selection underlined style
        /// </summary>
        public UnderlineStyle SelectionUnderlineStyle
        {
            get
            {
                RichEditControl.CharFormat2 charFormat = new RichEditControl.CharFormat2();
                charFormat.cbSize = (UInt32)Marshal.SizeOf(charFormat);
                RichEditControl.SendMessageA(this.Handle.ToInt32(), EM_GETCHARFORMAT, SCF_SELECTION, ref charFormat);
                // On return, dwMask holds only the attributes that are uniform across the
                // selection. A selection with mixed underline types therefore reads as None.
                if ((charFormat.dwMask & CFM_UNDERLINETYPE) == 0)
                    return UnderlineStyle.None;
                else
                    return (UnderlineStyle)Convert.ToByte(charFormat.bUnderlineType & 0x0F);
            }
            set
            {
                // The current color is read first so that changing only the style does not lose
                // it.
                UnderlineColor color = SelectionUnderlineColor;
                if (value == UnderlineStyle.None)
                    color = UnderlineColor.Black;
                RichEditControl.CharFormat2 charFormat = new RichEditControl.CharFormat2();
                charFormat.cbSize = (UInt32)Marshal.SizeOf(charFormat);
                charFormat.dwMask = CFM_UNDERLINETYPE;
                charFormat.bUnderlineType = Convert.ToByte(Convert.ToByte(value) | Convert.ToByte(color));
                RichEditControl.SendMessageA(this.Handle.ToInt32(), EM_SETCHARFORMAT, SCF_SELECTION, ref charFormat);
            }
        }
        /// <summary>
        /// Gets or sets the selection underlined color
        /// </summary>
        public UnderlineColor SelectionUnderlineColor
        {
            get
            {
                RichEditControl.CharFormat2 charFormat = new RichEditControl.CharFormat2();
                charFormat.cbSize = (UInt32)Marshal.SizeOf(charFormat);
                RichEditControl.SendMessageA(this.Handle.ToInt32(), EM_GETCHARFORMAT, SCF_SELECTION, ref charFormat);
                if ((charFormat.dwMask & CFM_UNDERLINETYPE) == 0)
                    return UnderlineColor.Black;
                else
                    return (UnderlineColor)Convert.ToByte(charFormat.bUnderlineType & 0xF0);
            }
            set
            {
                UnderlineStyle style = SelectionUnderlineStyle;
                // A color cannot be kept without an underline style, so while the style is None it
                // is written as Black.
                if (style == UnderlineStyle.None)
                    value = UnderlineColor.Black;
                RichEditControl.CharFormat2 charFormat = new RichEditControl.CharFormat2();
                charFormat.cbSize = (UInt32)Marshal.SizeOf(charFormat);
                charFormat.dwMask = CFM_UNDERLINETYPE;
                charFormat.bUnderlineType = Convert.ToByte(Convert.ToByte(style) | Convert.ToByte(value));
                RichEditControl.SendMessageA(this.Handle.ToInt32(), EM_SETCHARFORMAT, SCF_SELECTION, ref charFormat);
            }
        }
    }
}
