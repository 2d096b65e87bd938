/*
 * Draws rows of small cells as one owner-painted control and lets the user edit one cell at a
 * time. A single shared TextBox, or a date picker for cells keyed "date", is placed over the cell
 * being edited. A mouse click or an arrow key in the TextBox finds the target cell through HitTest
 * and calls Edit, which closes the current editor and sets ActiveCell; the Tag of whichever editor
 * is showing holds the cell being edited. Typed text is checked by ValidateCell against the row's
 * ObjectType and, when it passes, is written to the cell and to the row's measure object, and the
 * cell is marked dirty. Adding or removing a row resizes the control to fit all visible rows.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
    public class EditableGrid : UserControl
    {
        /// <summary>
        /// Container that owns the tooltip, disposed together with the control.
        /// </summary>
        private IContainer components = null;
        private GridRowCollection _rows = null;
        private ToolTip toolTip1;
        /// <summary>
        /// Cell under the mouse pointer, updated on every mouse move and read when the hover
        /// tooltip is shown; null when the pointer is over no visible cell.
        /// </summary>
        private GridCell _cellWithMouseFocus = null;
        /// <summary>
        /// Both editors are created on first use by the tb and dtp getters and reused for every
        /// cell; their Tag marks which cell is being edited.
        /// </summary>
        private TextBox _tb = null;
        private PrireRel.Controls.DateTimePicker _dtp;

        public EditableGrid()
        {
            InitializeComponent();
            // All painting runs through OnPaint into a back buffer, so repainting many small cells
            // does not flicker.
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.DoubleBuffer, true);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
            }
            if (_tb != null)
                _tb.Dispose();
            // Rows own their cells, so disposing each row here also disposes its cells through
            // GridRow.Dispose.
            if (_rows != null)
            {
                foreach (GridRow gr in this.Rows)
                    gr.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.toolTip1.AutomaticDelay = 0;
            this.toolTip1.ShowAlways = true;

            // 
            // EditableGrid
            // 
            this.Name = "EditableGrid";
            this.Size = new System.Drawing.Size(536, 256);

        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public GridRowCollection Rows
        {
            get
            {
                // Created on first access and hooked up, so each added row gets its Invalidated
                // event wired and the control resized; the removal handler undoes both.
                if (_rows == null)
                {
                    _rows = new GridRowCollection();

                    _rows.ItemAdded += new ItemChangedEventHandler(_rows_ItemAdded);
                    _rows.ItemRemoved += new ItemChangedEventHandler(_rows_ItemRemoved);
                }
                return _rows;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public GridCell CellWithMouseFocus
        {
            get
            {
                return _cellWithMouseFocus;
            }
            set
            {
                _cellWithMouseFocus = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public TextBox tb
        {
            get
            {
                if (_tb == null)
                {
                    _tb = new TextBox();
                    _tb.KeyUp += new KeyEventHandler(this.EditBox_KeyUp);
                    _tb.TextChanged += new EventHandler(EditBox_TextChanged);
                    _tb.BorderStyle = BorderStyle.None;
                    // Limits each entry to two characters, for example "15", "-9" or "B".
                    _tb.MaxLength = 2;
                    _tb.Visible = false;
                    this.Controls.Add(_tb);
                }
                return _tb;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public PrireRel.Controls.DateTimePicker dtp
        {
            get
            {
                if (_dtp == null)
                {
                    _dtp = new PrireRel.Controls.DateTimePicker();
                    // The picker shows date and time to the second, while the cell text later
                    // keeps only GRID_DATE_FORMAT.
                    _dtp.CustomFormat = "dd-MM-yyyy HH:mm:ss";
                    _dtp.Format = DateTimePickerFormat.Custom;
                    _dtp.ValueChanged += new EventHandler(DatePicker_ValueChanged);
                    _dtp.Visible = false;
                    this.Controls.Add(_dtp);
                }
                return _dtp;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public GridCell ActiveCell
        {
            get
            {
                if (tb == null && dtp == null)
                    return null;
                // The TextBox's Tag takes precedence, and the date picker's Tag is used only when
                // it is null; for this reason the setter clears tb.Tag whenever the picker takes
                // over.
                if (tb.Tag == null)
                    return dtp.Tag as GridCell;
                else
                    return tb.Tag as GridCell;
            }
            set
            {
                GridCell gc = value;
                // A null, read-only or disabled cell clears both tags, so ActiveCell becomes null
                // and the change handlers ignore editor events until a new cell is set.
                if (gc == null || gc.ReadOnly || gc.Enabled == false)
                {
                    tb.Tag = null;
                    dtp.Tag = null;
                    return;
                }

                if (gc.Key == "date")
                {
                    tb.Tag = null;
                    // The picker's Tag stays null while Value is assigned, so the ValueChanged
                    // event this raises finds no active cell and writes nothing; the cell is
                    // attached only afterwards. A null cell Value opens the picker at the current
                    // time.
                    dtp.Tag = null;
                    dtp.Value = gc.Value == null ? DateTime.Now : (DateTime)gc.Value;
                    dtp.Tag = gc;
                    // The editor is inset inside the cell's grey border: a cell at (36, 40) sized
                    // 18 x 20 gets an editor at (38, 41) sized 15 x 18.
                    dtp.Left = gc.X + 2;
                    dtp.Top = gc.Y + 1;
                    dtp.Width = gc.Width - 3;
                    dtp.Height = gc.Height - 2;
                    dtp.BackColor = gc.BackColor;
                    dtp.Visible = true;
                    dtp.Focus();
                }
                else
                {
                    dtp.Tag = null;
                    // Tag is set before Text, so the TextChanged event raised by the next line
                    // sees this cell as active; when the cell has text, the handler finds it
                    // unchanged and returns without marking the cell dirty.
                    tb.Tag = gc;
                    tb.Text = gc.Text;
                    tb.Left = gc.X+2;
                    tb.Top = gc.Y+1;
                    tb.Width = gc.Width-3;
                    tb.Height = gc.Height-2;
                    tb.TextAlign = gc.TextAlign;
                    tb.BackColor = gc.BackColor;
                    tb.Visible = true;
                    tb.Focus();
                    // Selecting the whole text lets the next key press replace the value.
                    tb.SelectAll();
                }
            }
        }

        /// <summary>
        /// Scans visible rows in order and returns the first cell whose rectangle holds the point,
        /// or null. Cells of hidden rows are not drawn, so they are skipped.
        /// </summary>
        public GridCell HitTest(int x, int y)
        {
            foreach (GridRow gr in _rows)
            {
                if (gr.Visible == false)
                    continue;

                foreach (GridCell gc in gr.Cells)
                {
                    if (gc.ContainsPoint(x, y))
                        return gc;
                }
            }
            return null;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);

            DrawGrid(e.Graphics);
        }

        public virtual void DrawGrid(System.Drawing.Graphics e)
        {
            // Rows are numbered by visible position, so a hidden row leaves no gap: with rows A,
            // hidden B and C, row C is drawn at index 1.
            int visibleRowCount = 0;
            for (int i = 0; i < this.Rows.Count; i++)
            {
                GridRow gr = this.Rows[i];
                if (gr.Visible)
                    gr.Draw(e, visibleRowCount++);
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            // A click starts editing the cell under the pointer. A click outside any cell, or on a
            // read-only or disabled one, leaves the current editor as it is.
            Edit(HitTest(e.X, e.Y));
        }

        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            // Shows the text of the cell recorded by the last mouse move; the tooltip has no delay
            // and shows even when the form is inactive.
            if (CellWithMouseFocus != null)
                toolTip1.SetToolTip(this, CellWithMouseFocus.Text);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            this.CellWithMouseFocus = HitTest(e.X, e.Y);
        }

        /// <summary>
        /// Cells that cannot be edited are turned away before the current editor is closed, so an
        /// arrow key pressed at the grid's edge keeps editing the same cell.
        /// </summary>
        public void Edit(GridCell cell)
        {
            if (cell == null)
                return;
            if (cell.ReadOnly || (cell.Enabled==false))
                return;

            CancelEdit();
            this.ActiveCell = cell;
        }

        /// <summary>
        /// Hides whichever editor is showing. The picker is hidden without clearing its Tag; the
        /// next ActiveCell assignment overwrites that Tag.
        /// </summary>
        public void CancelEdit()
        {
            if (tb != null && tb.Visible)
            {
                // This call followed by  tb.Visible=false  to MASK the fact that 
                // we are disabling the text editor box.  Otherwise, the data is entered TWICE,
                // once on Deactivated, and once ON HIDE.
                this.ActiveCell = null;
                tb.Visible = false;
            }
            dtp.Visible = false;
        }

        /// <summary>
        /// Moves editing to the nearest editable cell in the arrow's direction. It probes one pixel
        /// past the current cell's edge and steps over read-only or disabled cells until one is
        /// found or the probe leaves the grid. Exceptions are written to the console, so a key
        /// press does not throw out of the handler.
        /// </summary>
        private void EditBox_KeyUp(object sender, KeyEventArgs e)
        {
            try
            {
                if (ActiveCell == null)
                    return;

                GridCell gc = ActiveCell;

                switch (e.KeyCode)
                {
                    case Keys.Left:
                        // For a cell at X=36 the probe is at X=35, which lies in the cell spanning
                        // 18 to 35.
                        gc = HitTest(gc.X - 1, gc.Y);
                        while (gc != null)
                        {
                            if (!gc.ReadOnly && gc.Enabled)
                                break;
                            gc = HitTest(gc.X - 1, gc.Y);
                        }
                        Edit(gc);
                        break;
                    case Keys.Right:
                        gc = HitTest(gc.X + gc.Width + 1, gc.Y);
                        while (gc != null)
                        {
                            if (!gc.ReadOnly && gc.Enabled)
                                break;
                            gc = HitTest(gc.X + gc.Width + 1, gc.Y);
                        }
                        Edit(gc);
                        break;
                    case Keys.Up:
                        // Up and Down probe one pixel inside the current column's left edge, just
                        // above or just below the cell.
                        gc = HitTest(gc.X + 1, gc.Y - 1);
                        while (gc != null)
                        {
                            if (!gc.ReadOnly && gc.Enabled)
                                break;
                            gc = HitTest(gc.X + 1, gc.Y - 1);
                        }
                        Edit(gc);
                        break;
                    case Keys.Down:
                        gc = HitTest(gc.X + 1, gc.Y + gc.Height + 1);
                        while (gc != null)
                        {
                            if (!gc.ReadOnly && gc.Enabled)
                                break;
                            gc = HitTest(gc.X + 1, gc.Y + gc.Height + 1);
                        }
                        Edit(gc);
                        break;
                }

            }
            catch (Exception ex)
            {
                Console.Write(ex);
            }
        }

        /// <summary>
        /// Runs on every change to the TextBox, including the assignment made by the ActiveCell
        /// setter.
        /// </summary>
        private void EditBox_TextChanged(object sender, EventArgs e)
        {
            try
            {
                GridCell gc = ActiveCell;
                if (gc == null)
                    return;

                // if the text has been set with the same value, 
                // then this is just a "with code" initiated update - return
                if (gc.Text != null && gc.Text == tb.Text)
                {
                    return;
                }

                // A valid value updates the cell text and the bound measure object under the
                // cell's key, then marks the cell dirty; the editor then takes the cell's
                // BackColor, which is now the dirty colour. An invalid value leaves the cell and
                // the measure object untouched, turns the editor red and repaints the cell.
                if (ValidateCell(gc, tb.Text))
                {
                    gc.Text = tb.Text;
                    gc.Row._measureObject.SetMeasurement(gc.Key, gc.Text);
                    gc.IsDirty = true;
                    tb.BackColor = gc.BackColor;
                }
                else
                {
                    tb.BackColor = GridConstants.margoColor;
                    gc.Invalidate();
                }
            }
            catch (Exception ex)
            {
                Console.Write(ex);
            }
        }

        /// <summary>
        /// Parses the text as an integer and checks it against the range allowed for the row's
        /// ObjectType; the letter-only types compare the raw text. A non-negative entry gets a "0"
        /// prefix so that an empty box parses as 0: "" gives 0, "7" gives 7, "-4" gives -4. Text
        /// that does not parse, such as "-" alone, keeps the -1000 sentinel, which fails every
        /// numeric range. Types not listed return false.
        /// </summary>
        private bool ValidateCell(GridCell cell, string newtext)
        {
            if (cell == null)
                return false;

            Int32 value = -1000;
            try
            {
                value = newtext.StartsWith("-") ? Int32.Parse(newtext) : Int32.Parse("0" + newtext);
            }
            catch (Exception)
            {
            }

            switch (cell.Row.ObjectType)
            {
                // Margo, Muco and Fastetab accept -15 to 15, so an empty box (0) passes. Poche
                // accepts any parsed value up to 15, negatives included. Losning needs 1 to 3, so
                // a blank entry is rejected.
                case InterfacesAndEnums.PocheObjectTypes.Margo:
                    return (Math.Abs(value) <= 15);
                case InterfacesAndEnums.PocheObjectTypes.Muco:
                    return (Math.Abs(value) <= 15);
                case InterfacesAndEnums.PocheObjectTypes.Poche:
                    return (value != -1000 && value <= 15);
                case InterfacesAndEnums.PocheObjectTypes.Losning:
                    return (value >= 1 && value <= 3);
                case InterfacesAndEnums.PocheObjectTypes.Fastetab:
                    return (Math.Abs(value) <= 15);
                case InterfacesAndEnums.PocheObjectTypes.Blodning:
                    // Blodning, Plak and Pus act as flags: blank, or one specific letter in either
                    // case.
                    return (newtext == "" || newtext == "b" || newtext == "B");
                case InterfacesAndEnums.PocheObjectTypes.Plak:
                    return (newtext == "" || newtext == "x" || newtext == "X");
                case InterfacesAndEnums.PocheObjectTypes.Pus:
                    return (newtext == "" || newtext == "p" || newtext == "P");
            }
            return false;
        }

        private void _rows_ItemAdded(object sender, ItemChangeEventArgs e)
        {
            // Each added row forwards its cell invalidations to this control, and the control is
            // resized to the new total.
            GridRow gr = e.item as GridRow;
            if (gr != null)
                gr.Invalidated += new InvalidateEventHandler(Row_Invalidated);
            DoResize();
        }

        private void _rows_ItemRemoved(object sender, ItemChangeEventArgs e)
        {
            GridRow gr = e.item as GridRow;
            if (gr != null)
                gr.Invalidated -= new InvalidateEventHandler(Row_Invalidated);
            DoResize();
        }

        private void Row_Invalidated(object sender, InvalidateEventArgs e)
        {
            // Repaints only the changed cell's rectangle, together with any child editor lying
            // over it.
            this.Invalidate(e.InvalidRect, true);
        }

        /// <summary>
        /// Lays out every visible row at its visible index, adds up the row heights and takes the
        /// widest row as the width. Two visible rows, each with a 47-wide header and three 18-wide
        /// cells, all 20 high, give 101 + 1 by 40 + 1, that is 102 x 41.
        /// </summary>
        protected Size CalculateGridDimensions()
        {
            Size newsize = new Size();

            int visibleRowCount = 0;
            foreach (GridRow gr in this.Rows)
            {
                if (gr.Visible)
                {
                    gr.performLayout(visibleRowCount++);
                    newsize.Height += gr.Height;
                    newsize.Width = Math.Max(newsize.Width, gr.Width);
                }

            }

            // Create a 1 pixel border
            newsize.Height += 1;
            newsize.Width += 1;
            return newsize;
        }

        public virtual void DoResize()
        {
            Size newsize = CalculateGridDimensions();
            this.Size = newsize;
        }

        /// <summary>
        /// Copies a date picked by the user into the cell's display text, the cell's typed Value
        /// and the measure object's LastUpdated, then marks the cell dirty.
        /// </summary>
        private void DatePicker_ValueChanged(object sender, EventArgs e)
        {
            try
            {
                if (ActiveCell == null)
                    return;

                GridCell gc = ActiveCell;

                // if the ValueChanged has been triggered in code - don't 
                // handle the event
                if (gc.Value != null && (DateTime)gc.Value == dtp.Value)
                {
                    return;
                }
                // The cell text shows only day, month and two-digit year, while Value keeps the
                // full date and time.
                gc.Text = dtp.Value.ToString(GridConstants.GRID_DATE_FORMAT);
                gc.Value = dtp.Value;
                gc.Row._measureObject.LastUpdated = dtp.Value;
                gc.Row._measureObject.LockLastUpdateDate();
                gc.IsDirty = true;
            }
            catch (Exception ex)
            {
                Console.Write(ex);
            }
        }

    }
}
