/*
 * Holds one grid cell's text, value, key, geometry and edit flags, and paints the cell with GDI+.
 * EditableGrid reads the cell's position for hit testing and for placing the editor, while
 * GridRow.performLayout writes X and Y. Invalidate passes the cell's rectangle up to the owning
 * row, which raises the event the grid repaints from.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
    [DesignTimeVisible(false)]
    public class GridCell : System.ComponentModel.Component
    {

        /// <summary>
        /// Text is what gets drawn and edited; Value is read by the date editor as a DateTime.
        /// </summary>
        private string _text = null;
		private object _value = null;
        private string _key;
        private GridRow _row;
        private int _col = 0;

        private Color _backColor;
        private int _width;
        private int _height;
        private int _x;
        private int _y;
        private bool _readOnly;
        private bool _enabled;
        private HorizontalAlignment _textAlign = System.Windows.Forms.HorizontalAlignment.Center;

        private bool _fontBold = false;
        private bool _isDirty = false;

        /// <summary>
        /// These values match the DefaultValue attributes of the same properties, so the designer
        /// writes out only properties that were changed.
        /// </summary>
        public GridCell()
        {
            this.Text = "";
            this.BackColor = Color.White;
            this.Enabled = true;
            this.ReadOnly = false;
            this.Width = 18;
            this.Height = 20;
        }

        [DefaultValue("")]
        public string Text
        {
            get { return _text; }
            set { _text = value; }
        }

        public object Value
        {
            get { return _value; }
            set { _value = value; }
        }

        [DefaultValue("")]
        public string Key
        {
            get
            {
                return _key;
            }
            set
            {
                _key = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public GridRow Row
        {
            get { return _row; }
            set
            {
                _row = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public int Col
        {
            get
            {
                return _col;
            }
            set
            {
                _col = value;
            }
        }

        [DefaultValue(typeof(Color), "White")]
        public Color BackColor
        {
            // A dirty cell reports the dirty colour while the stored colour is kept; the stored
            // colour shows again once IsDirty is cleared, as GridRow does when loading values.
            get
            {
                if (IsDirty)
                    return GridConstants.dirtyColor;
                return _backColor;
            }
            set
            {
                _backColor = value;
            }
        }

        [DefaultValue(18)]
        public int Width
        {
            get { return _width; }
            set { _width = value; }
        }

        [DefaultValue(20)]
        public int Height
        {
            get { return _height; }
            set { _height = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public int X
        {
            get { return _x; }
            set { _x = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public int Y
        {
            get { return _y; }
            set { _y = value; }
        }

        [DefaultValue(false)]
        public bool ReadOnly
        {
            get
            {
                return _readOnly;
            }
            set
            {
                _readOnly = value;
            }
        }

        [DefaultValue(true)]
        public bool Enabled
        {
            get
            {
                return _enabled;
            }
            set
            {
                _enabled = value;
            }
        }

        [DefaultValue(HorizontalAlignment.Center)]
        public HorizontalAlignment TextAlign
        {
            get
            {
                return _textAlign;
            }
            set
            {
                _textAlign = value;
            }
        }

        [DefaultValue(false)]
        public bool FontBold
        {
            get
            {
                return _fontBold;
            }
            set
            {
                _fontBold = value;
            }
        }

        public bool IsDirty
        {
            get
            {
                return _isDirty;
            }
            set
            {
                _isDirty = value;
            }
        }

        /// <summary>
        /// Paints the background, then the text with the cell's alignment, then a dark grey border.
        /// The border covers X to X+Width inclusive, so it shares a line with the next cell, and
        /// the last column's right edge falls one pixel past the summed widths, which the grid's
        /// extra pixel covers.
        /// </summary>
        public void Draw(System.Drawing.Graphics g)
        {
            Font font = new Font(FontFamily.GenericSerif, 9, FontBold ? FontStyle.Bold : FontStyle.Regular);
            Brush bgbrush = new SolidBrush(this.BackColor);
            g.FillRectangle(bgbrush, X, Y, Width, Height);

            StringFormat sf = (StringFormat)StringFormat.GenericTypographic.Clone();
            // Left alignment keeps the clone's default near alignment.
            switch (TextAlign)
            {
                case HorizontalAlignment.Right:
                    sf.Alignment = StringAlignment.Far;
                    break;
                case HorizontalAlignment.Center:
                    sf.Alignment = StringAlignment.Center;
                    break;
            }
            g.DrawString(Text, font, Brushes.Black, new RectangleF(X, Y, Width, Height), sf);
            g.DrawRectangle(Pens.DarkGray, X, Y, Width, Height);
            bgbrush.Dispose();
            font.Dispose();
        }

        public void Invalidate()
        {
            // Does nothing for a cell that has no row.
            if (this.Row != null)
                this.Row.Invalidate(new Rectangle(X, Y, Width, Height));
        }

        /// <summary>
        /// Half-open bounds: a cell at X=18 with Width=18 holds x from 18 to 35, so adjacent cells
        /// never both claim a point.
        /// </summary>
        public bool ContainsPoint(int x, int y)
        {
            return ((x >= _x && x < (_x + _width))
                && (y >= _y && y < (_y + _height)));
        }
    }
}
