/*
 * Rich text box that builds small RTF documents by hand and merges them into the text through
 * SelectedRtf. Text insertion combines a header, a one-entry font table, a colour table holding
 * the text and background colours, and an escaped document body. Image insertion records the image
 * into an enhanced metafile, converts it to WMF bytes through GDI+, and writes them as hex in a
 * \pict group sized from the screen DPI. Colours and font families map to their RTF control words
 * through two lookup tables filled in the constructor.
 */
using System;
using System.Runtime.InteropServices;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Collections.Specialized;
using System.Xml.Serialization;

namespace PrireRel.CybeTor.Controls.RichText 
{
	/// <summary>
	/// AdvancedRichTextBox is an extended System.Windows.Forms.RichTextBox control
	/// that handles inserting pictures into the control.
	/// </summary>
	public class AdvancedRichTextBox : WELDAZO.Controls.RichTextBox
	{
        #region Unmanaged memory conversion
        // constants for API function
        private const int MM_TEXT        = 1;
        /// <summary>
        /// Windows mapping-mode numbers. Only MM_ANISOTROPIC is passed on, and its value 8 matches
        /// the 8 in the \wmetafile8 control word written by GetImagePrefix.
        /// </summary>
        private const int MM_LOMETRIC    = 2;
        private const int MM_HIMETRIC    = 3;
        private const int MM_LOENGLISH   = 4;
        private const int MM_HIENGLISH   = 5;
        private const int MM_TWIPS       = 6;
        private const int MM_ISOTROPIC   = 7;
        private const int MM_ANISOTROPIC = 8;

        /// <summary>
        /// Converts an enhanced metafile handle to WMF bytes. Called with a null buffer and size 0,
        /// it returns the byte count needed, which GetRtfImage uses to size the real buffer.
        /// </summary>
        [DllImport("gdiplus.dll")]
        private static extern uint GdipEmfToWmfBits(IntPtr _hEmf, uint _bufferSize, 
            byte[] _buffer, int _mappingMode, EmfToWmfBitsFlags _flags);
        #endregion
        #region RTF Helper Class Members and Structures
        /// <summary>
        /// Flag values for the conversion; only the default (no flags) is used.
        /// </summary>
        private enum EmfToWmfBitsFlags 
        {
            EmfToWmfBitsFlagsDefault = 0x00000000, 
            EmfToWmfBitsFlagsEmbedEmf = 0x00000001, 
            EmfToWmfBitsFlagsIncludePlaceable = 0x00000002, 
            EmfToWmfBitsFlagsNoXORClip = 0x00000004
        }

        /// <summary>
        /// Key of the fallback font-family entry, used when a font's family name has no entry of
        /// its own.
        /// </summary>
        private const string FF_UNKNOWN = "UNKNOWN";

        /// <summary>
        /// Default text and background colours, used by the overloads that take no colour argument.
        /// </summary>
        private RtfColor textColor;
        private RtfColor highlightColor;
        /// <summary>
        /// Lookup tables from RtfColor values and family names to RTF control words, filled once in
        /// the constructor.
        /// </summary>
        private HybridDictionary rtfColor;
        private HybridDictionary rtfFontFamily;

        // for rtf images
        private float xDpi;
        /// <summary>
        /// Screen resolution read once at construction, used to turn image pixel sizes into
        /// physical units.
        /// </summary>
        private float yDpi;

        /// <summary>
        /// 2540 hundredths of a millimetre and 1440 twips make one inch; these convert image sizes
        /// for \picw/\pich and for \picwgoal/\pichgoal.
        /// </summary>
        private const int HMM_PER_INCH  = 2540;
        private const int TWIPS_PER_INCH = 1440;

        /// <summary>
        /// Colour-table entries as RTF red, green and blue components for the sixteen named
        /// colours.
        /// </summary>
        struct RtfColorDef 
        {
            internal const string Black = "\\red0\\green0\\blue0";
            internal const string Maroon = "\\red128\\green0\\blue0";
            internal const string Green = "\\red0\\green128\\blue0";
            internal const string Olive = "\\red128\\green128\\blue0";
            internal const string Navy = "\\red0\\green0\\blue128";
            internal const string Purple = "\\red128\\green0\\blue128";
            internal const string Teal = "\\red0\\green128\\blue128";
            internal const string Gray = "\\red128\\green128\\blue128";
            internal const string Silver = "\\red192\\green192\\blue192";
            internal const string Red = "\\red255\\green0\\blue0";
            internal const string Lime = "\\red0\\green255\\blue0";
            internal const string Yellow = "\\red255\\green255\\blue0";
            internal const string Blue = "\\red0\\green0\\blue255";
            internal const string Fuchsia = "\\red255\\green0\\blue255";
            internal const string Aqua = "\\red0\\green255\\blue255";
            internal const string White = "\\red255\\green255\\blue255";
        }

        /// <summary>
        /// RTF font-family control words written into the font table after \f0.
        /// </summary>
        struct RtfFontFamilyDef 
        {
            internal const string Unknown = "\\fnil";
            internal const string Roman = "\\froman";
            internal const string Swiss = "\\fswiss";
            internal const string Modern = "\\fmodern";
            internal const string Script = "\\fscript";
            internal const string Decor = "\\fdecor";
            internal const string Technical = "\\ftech";
            internal const string BiDirect = "\\fbidi";
        }
        #endregion
        #region Private helper methods (for RTF conversion)
        /// <summary>
        /// Single closing brace appended after the image hex data.
        /// </summary>
        private string RTF_IMAGE_POST = "}";
        private string RTF_HEADER = 
            @"{\rtf1\ansi\ansicpg1252\deff0\deflang1033";
        /// <summary>
        /// Starts the body with colour 1 (the text colour), font 0 and size 20 half-points, i.e. 10
        /// pt; RTF_DOCUMENT_POST resets the colour and closes the document group.
        /// </summary>
        private string RTF_DOCUMENT_PRE = 
            "\\viewkind4\\uc1\\pard\\cf1\\f0\\fs20";
        private string RTF_DOCUMENT_POST = 
            "\\cf0\\fs17}";

        /// <summary>
        /// Reading returns the base RTF with NUL characters removed; writing passes the value
        /// through unchanged.
        /// </summary>
        internal string Rtf
        {
            get
            {
                // get rid of any bad characters
                return RemoveBadChars(base.Rtf);
            }
            set
            {
                base.Rtf = value;
            }
        }

        internal RtfColor TextColor
        {
            get
            {
                return textColor;
            }
            set
            {
                textColor = value;
            }
        }

        internal RtfColor HiglightColor
        {
            get
            {
                return highlightColor;
            }
            set
            {
                highlightColor = value;
            }
        }
        #endregion
        #region Constructors
        /// <summary>
        /// Defaults to black text on a white background and fills both lookup tables before any
        /// insert can run.
        /// </summary>
        public AdvancedRichTextBox() : base()
        {
            textColor = RtfColor.Black;
            highlightColor = RtfColor.White;

            // initilize rtfColor hashtable.  The KeyValue is 
            // the RtfColor enum and the Value is the Rtf value from
            // the RtfColorDef struct definition
            rtfColor = new HybridDictionary();
            // GetColorTable indexes this table by RtfColor; a colour with no entry returns null
            // and adds nothing to the colour table.
            rtfColor.Add(RtfColor.Aqua, RtfColorDef.Aqua);
            rtfColor.Add(RtfColor.Black, RtfColorDef.Black);
            rtfColor.Add(RtfColor.Blue, RtfColorDef.Blue);
            rtfColor.Add(RtfColor.Fuchsia, RtfColorDef.Fuchsia);
            rtfColor.Add(RtfColor.Gray, RtfColorDef.Gray);
            rtfColor.Add(RtfColor.Green, RtfColorDef.Green);
            rtfColor.Add(RtfColor.Lime, RtfColorDef.Lime);
            rtfColor.Add(RtfColor.Maroon, RtfColorDef.Maroon);
            rtfColor.Add(RtfColor.Navy, RtfColorDef.Navy);
            rtfColor.Add(RtfColor.Olive, RtfColorDef.Olive);
            rtfColor.Add(RtfColor.Purple, RtfColorDef.Purple);
            rtfColor.Add(RtfColor.Red, RtfColorDef.Red);
            rtfColor.Add(RtfColor.Silver, RtfColorDef.Silver);
            rtfColor.Add(RtfColor.Teal, RtfColorDef.Teal);
            rtfColor.Add(RtfColor.White, RtfColorDef.White);
            rtfColor.Add(RtfColor.Yellow, RtfColorDef.Yellow);

            rtfFontFamily = new HybridDictionary();
            // GetFontTable looks entries up by the font family's name and falls back to the
            // FF_UNKNOWN entry.
            rtfFontFamily.Add(FontFamily.GenericMonospace.Name, 
                RtfFontFamilyDef.Modern);
            rtfFontFamily.Add(FontFamily.GenericSansSerif, 
                RtfFontFamilyDef.Swiss);
            rtfFontFamily.Add(FontFamily.GenericSerif, 
                RtfFontFamilyDef.Roman);
            rtfFontFamily.Add(FF_UNKNOWN, 
                RtfFontFamilyDef.Unknown);

            // DPI is sampled once here, so later image sizing keeps these values even if the
            // display changes.
            using (Graphics appGraphics = this.CreateGraphics())
            {
                this.xDpi = appGraphics.DpiX;
                this.yDpi = appGraphics.DpiY;
            }
        }

        /// <summary>
        /// Runs the default constructor first, then overrides the text colour, so the tables and
        /// DPI are still set.
        /// </summary>
        internal AdvancedRichTextBox(RtfColor _textColor) : this()
        {
            textColor = _textColor;
        }

        internal AdvancedRichTextBox(RtfColor _textColor, RtfColor _highlightColor) : this()
        {
            textColor = _textColor;
            highlightColor = _highlightColor;
        }
        #endregion
        #region Public Methods
        /// <summary>
        /// Collapsing the selection to the end first makes the SelectedRtf assignment append rather
        /// than replace selected text.
        /// </summary>
        internal void AppendRtf(string _rtf)
        {
            // select current end of text.
            this.Select(this.TextLength, 0);

            // insert RTF
            this.SelectedRtf = _rtf;
        }

        /// <summary>
        /// Replaces the current selection, or inserts at the caret when nothing is selected.
        /// </summary>
        internal void InsertRtf(string _rtf)
        {
            // insert RTF
            this.SelectedRtf = _rtf;
        }

        /// <summary>
        /// Each shorter overload fills the missing arguments in turn: the control's Font, then
        /// textColor, then highlightColor.
        /// </summary>
        internal void AppendTextAsRtf(string _text)
        {
            this.AppendTextAsRtf(_text, this.Font);
        }

        internal void AppendTextAsRtf(string _text, Font _font)
        {
            this.AppendTextAsRtf(_text, _font, textColor);
        }

        internal void AppendTextAsRtf(string _text, Font _font, RtfColor _textColor)
        {
            this.AppendTextAsRtf(_text, _font, _textColor, highlightColor);
        }
        /// <summary>
        /// Moves the caret to the end before inserting, so existing text is never overwritten.
        /// </summary>
        internal void AppendTextAsRtf(
            string _text, 
            Font _font, 
            RtfColor _textColor, 
            RtfColor _backColor)
        {
            // select current end of text.
            this.Select(this.TextLength, 0);

            // insert rtf
            this.InsertTextAsRtf(_text, _font, _textColor, _backColor);
        }

        internal void InsertTextAsRtf(string _text)
        {
            this.InsertTextAsRtf(_text, this.Font);
        }

        internal void InsertTextAsRtf(string _text, Font _font)
        {
            this.InsertTextAsRtf(_text, _font, textColor);
        }

        internal void InsertTextAsRtf(
            string _text, 
            Font _font, 
            RtfColor _textColor)
        {
            this.InsertTextAsRtf(_text, _font, _textColor, highlightColor);
        }

        /// <summary>
        /// Builds a complete RTF document for the text alone and assigns it to SelectedRtf, which
        /// replaces the selection with that formatted text.
        /// </summary>
        internal void InsertTextAsRtf(
            string _text, 
            Font _font, 
            RtfColor _textColor, 
            RtfColor _backColor)
        {
            StringBuilder rtf = new StringBuilder();

            // append rtf header, font table and color table
            rtf.Append(RTF_HEADER);
            // The font table defines only \f0, the one font the document area refers to.
            rtf.Append(this.GetFontTable(_font));
            // Colour index 1 is the text colour and index 2 the background; \cf1 in
            // RTF_DOCUMENT_PRE and \highlight2 in the body refer to them.
            rtf.Append(this.GetColorTable(_textColor, _backColor));
            rtf.Append(this.GetDocumentArea(_text, _font));

            // set rtf as selected rtf
            this.SelectedRtf = rtf.ToString();
        }

        /// <summary>
        /// Body is opened by RTF_DOCUMENT_PRE, then highlight, style and size words, then the
        /// escaped text, then reset words. Backslashes are escaped first so the backslashes added
        /// for braces are not doubled. For "a{b}\nc" in bold 12 pt the text part becomes
        /// "\b\f0\fs24 a\{b\}\par c". A null text or font throws.
        /// </summary>
        private string GetDocumentArea(string _text, Font _font)
        {
            StringBuilder documentArea = new StringBuilder();
            documentArea.Append(this.RTF_DOCUMENT_PRE);
            documentArea.Append(@"\highlight2"); // white background
            
            // fontstyle
            if (_font.Bold)
            {
                documentArea.Append(@"\b");
            }
            if (_font.Italic)
            {
                documentArea.Append(@"\i");
            }
            if (_font.Strikeout)
            {
                documentArea.Append(@"\strike");
            }
            if (_font.Underline)
            {
                documentArea.Append(@"\ul");
            }
            
            // font face
            documentArea.Append(@"\f0"); 
            // font size
            documentArea.Append(@"\fs");
            // \fs takes half-points, rounded to even on .5: 12 pt gives 24, and 11.25 pt gives
            // 22.5, which rounds to 22.
            documentArea.Append((int)Math.Round(2 * _font.SizeInPoints));
            // The space ends the \fsN control word, so text starting with a digit is not read as
            // part of the size.
            documentArea.Append(" ");

            // add text
            documentArea.Append(_text.Replace("\\", "\\\\").Replace("{", "\\{").Replace("}", "\\}").Replace("\n", @"\par "));

            // reset formatting
            documentArea.Append("\\highlight0");
            // Turns off each style that was turned on above, so the styling ends with this text.
            if (_font.Bold)
            {
                documentArea.Append(@"\b0");
            }
            if (_font.Italic)
            {
                documentArea.Append(@"\i0");
            }
            if (_font.Strikeout)
            {
                documentArea.Append(@"\strike0");
            }
            if (_font.Underline)
            {
                documentArea.Append(@"\ulnone");
            }
            // Resets font and size to the RTF_DOCUMENT_PRE defaults before the closing words.
            documentArea.Append("\\f0");
            documentArea.Append(@"\fs20");
            documentArea.Append(this.RTF_DOCUMENT_POST);

            return documentArea.ToString();

        }

        /// <summary>
        /// The inserted document holds a header, font table, \pict prefix, WMF hex data and one
        /// closing brace, and replaces the current selection.
        /// </summary>
        internal void InsertImage(Image _image)
        {
            StringBuilder rtf = new StringBuilder();

            rtf.Append(RTF_HEADER);
            rtf.Append(this.GetFontTable(this.Font));
            rtf.Append(this.GetImagePrefix(_image));
            rtf.Append(this.GetRtfImage(_image));
            rtf.Append(RTF_IMAGE_POST);

            this.SelectedRtf = rtf.ToString();
        }
        #endregion
        #region Fonts
        /// <summary>
        /// For a family name with no entry, such as Arial here, this produces
        /// "{\fonttbl{\f0\fnil\fcharset0 Arial;}}". The face written is the font's own Name.
        /// </summary>
        private string GetFontTable(Font _font)
        {
            StringBuilder fontTable = new StringBuilder();
            fontTable.Append("{\\fonttbl{\\f0");
            if (this.rtfFontFamily.Contains(_font.FontFamily.Name))
            {
                fontTable.Append(this.rtfFontFamily[_font.FontFamily.Name]);
            }
            else
            {
                fontTable.Append(this.rtfFontFamily[FF_UNKNOWN]);
            }
            fontTable.Append(@"\fcharset0 ");
            fontTable.Append(_font.Name);
            fontTable.Append(";}}");
            return fontTable.ToString();
        }
        #endregion
        #region Colors
        /// <summary>
        /// The leading ";" leaves entry 0 empty, which keeps the text colour at index 1 and the
        /// background at index 2. For Black on White the table begins "{\colortbl
        /// ;\red0\green0\blue0;\red255\green255\blue255;}".
        /// </summary>
        private string GetColorTable(RtfColor _textColor, RtfColor _backColor)
        {
            StringBuilder colorTable = new StringBuilder();
            // pad the color table since the first colortbl entry is null
            colorTable.Append("{\\colortbl ;");
            colorTable.Append(rtfColor[_textColor]);
            colorTable.Append(";");
            colorTable.Append(rtfColor[_backColor]);
            colorTable.Append(";}\\n");
            return colorTable.ToString();
        }
        #endregion
        #region RTF Images
        /// <summary>
        /// \picw/\pich are in hundredths of a millimetre and \picwgoal/\pichgoal in twips. At 96
        /// DPI, a 192-pixel-wide image is 2 inches, giving picw 5080 and picwgoal 2880.
        /// </summary>
        private string GetImagePrefix(Image _image)
        {
            StringBuilder rtf = new StringBuilder();

            // calculate the width and height of the image
            int width = (int)Math.Round((_image.Width / xDpi) * HMM_PER_INCH);
            int height = (int)Math.Round((_image.Height / yDpi) * HMM_PER_INCH);
            int goalWidth = (int)Math.Round((_image.Width / xDpi) * TWIPS_PER_INCH);
            int goalHeight = (int)Math.Round((_image.Height / yDpi) * TWIPS_PER_INCH);

            rtf.Append(@"{\pict\wmetafile8");
            rtf.Append(@"\picw");
            rtf.Append(width);
            rtf.Append(@"\pich");
            rtf.Append(height);
            rtf.Append(@"\picwgoal");
            rtf.Append(goalWidth);
            rtf.Append(@"\pichgoal");
            rtf.Append(goalHeight);
            rtf.Append(" ");

            return rtf.ToString();
        }

        // need to use the Graphics.GetHdc and Graphics.ReleaseHdc
        private string GetRtfImage(Image _image)
        {
            // The image is recorded into an in-memory enhanced metafile, converted to WMF bytes in
            // two calls (size, then data), and returned as a hex string for the \pict group.
            StringBuilder rtf = null;
            MemoryStream stream = null;
            Graphics graphics = null;
            System.Drawing.Imaging.Metafile metaFile = null;
            try
            {
                rtf = new StringBuilder();
                stream = new MemoryStream();

                // width and height should be set to the correct width and height
                // according to the resolution of the graphics object
                using(graphics = this.CreateGraphics())
                {
                    // The metafile constructor needs a reference device context; the DC is
                    // released at once so the Graphics can be disposed.
                    IntPtr hdc = graphics.GetHdc();
                    metaFile = new System.Drawing.Imaging.Metafile(stream, hdc);
                    graphics.ReleaseHdc(hdc);
                }
                using(graphics = Graphics.FromImage(metaFile))
                {
                    // Draws at the image's pixel size; the displayed size comes from the goal
                    // values in GetImagePrefix.
                    graphics.DrawImage(_image, new Rectangle(0, 0, _image.Width, _image.Height));
                }
                IntPtr hEmf = metaFile.GetHenhmetafile();

                // call once to get length of buffer needed.
                uint bufferSize = GdipEmfToWmfBits(hEmf, 0, null, MM_ANISOTROPIC, 
                    EmfToWmfBitsFlags.EmfToWmfBitsFlagsDefault);
                // create buffer of appropriate length
                byte[] buffer = new byte[bufferSize] ;
                // call again using buffer to get metafile bits in emf
                GdipEmfToWmfBits(hEmf, bufferSize, buffer, MM_ANISOTROPIC, 
                    EmfToWmfBitsFlags.EmfToWmfBitsFlagsDefault) ;
                // iterate through the buffer, converting each byte to 
                // its hex string representation, and appending it to the rtf string.
                for(int i=0; i < buffer.Length; ++i)
                {
                    // Each byte becomes two uppercase hex digits, e.g. 10 becomes "0A", because
                    // \pict data is written as hex text.
                    rtf.Append(String.Format("{0:X2}", buffer[i]));
                }
                // The finally block runs before this value is handed back, disposing the metafile
                // and closing the stream on both success and failure.
                return rtf.ToString() ;
            }
            finally
            {
                if(graphics != null)
                    graphics.Dispose();
                if(metaFile != null)
                    metaFile.Dispose();
                if(stream != null)
                    stream.Close();
            }
        }
        #endregion
        #region Helper Methods
        /// <summary>
        /// Strips every NUL character, e.g. "ab\0c" becomes "abc"; a null argument throws.
        /// </summary>
        private string RemoveBadChars(string _originalRtf)
        {
            return _originalRtf.Replace("\0", "");
        }
        #endregion
    }
}
