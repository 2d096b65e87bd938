/*
 * Turns a details-view ListView into an editable grid of at most 15 rows. A TextBox is laid over a
 * cell, and its text is written back to the subitem when it parses as the column's declared type,
 * raising CellValueChanged and then EditBoxShown with the row index. PopulateColumns must run
 * before rows are added or cells edited, because empty rows, validation and read-only checks all
 * index myColumns. currRow and currCol hold the edited cell and are shared by the mouse, keyboard,
 * scroll and header handlers, which commit the box before moving or closing it. Arrow keys, Tab,
 * Shift+Tab and Enter move the same box using subitem rectangles from the native control, and
 * Ctrl+Enter in column 0 opens a product suggestion list.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.Invoice.DL;

namespace PrireRel.CybeTor.Invoice.UI.ListViewEx
{
	/// <summary>
	/// Summary description for ListViewEx.
	/// </summary>

	public class ListViewEx : ListView
	{
		/// <summary>
		/// The user can't edit the cells when this is true.
		/// </summary>
		public bool disableGrid = false;

		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Set by Shift+Tab and by a Left move, and read by GetCellRectangle to search leftwards
		/// for an editable column; it is cleared only after such a skip happens.
		/// </summary>
		private bool goingBackward;
		private bool usingArrowKeys;	// the user has used the up/down,left/right arrow keys
		/// <summary>
		/// Product suggestion list, created by Ctrl+Enter in column 0 and disposed when a new edit
		/// box is shown or the user navigates away from column 0.
		/// </summary>
		private PrireRel.Controls.ComboBox cb;
		/// <summary>
		/// True while FillProductCombo rebuilds the list, so that setting SelectedIndex there does
		/// not copy a product into the edit box.
		/// </summary>
		private bool fillingProducts;
        /// <summary>
        /// Set by a mouse click on the suggestion list, so that the next selection change also
        /// closes the list, while a change made from the keyboard leaves it open.
        /// </summary>
        private bool cbMouseUp;
		/// <summary>
		/// The Delete entry of the context menu, which DisableContext enables or disables.
		/// </summary>
		private System.Windows.Forms.MenuItem mi;
		#region WndProcEvents

		/// <summary>
		/// WndProc watches these window messages. WM_KEYDOWN and WM_SYSKEYDOWN are also compared in
		/// ProcessCmdKey.
		/// </summary>
		private const int WM_HSCROLL = 0x0114;
		private const int WM_VSCROLL = 0x0115;
		private const int WM_KEYDOWN = 0x0100;
		private const int WM_SYSKEYDOWN = 0x0104;
		private const int WM_MOUSEWHEEL = 0x020A;
		private const int WM_NOTIFY = 0x004E;

		/// <summary>
		/// Header notification codes come in A and W pairs, and only the BEGINTRACK pair is
		/// checked, when a column divider starts to be dragged.
		/// </summary>
		private const int HDN_FIRST = -300;
		private const int HDN_BEGINTRACKA = (HDN_FIRST-6);
		private const int HDN_BEGINTRACKW = (HDN_FIRST-26);
		private const int HDN_ENDTRACKA = (HDN_FIRST-7);
		private const int HDN_ENDTRACKW = (HDN_FIRST-27);
		private const int HDN_TRACKA = (HDN_FIRST-8);
		private const int HDN_TRACKW = (HDN_FIRST-28);

		/// <summary>
		/// LVM_GETSUBITEMRECT returns a cell rectangle in client coordinates, and
		/// LVM_GETCOLUMNORDERARRAY fills an array with column indexes in display order.
		/// </summary>
		private const int LVM_FIRST = 0x1000;
		private const int LVM_GETSUBITEMRECT = (LVM_FIRST + 56);
		private const int LVM_GETCOLUMNORDERARRAY = (LVM_FIRST + 59);

		#endregion

		/// <summary>
		/// For LVM_GETSUBITEMRECT the RECT is both input and output: top carries the subitem index
		/// and left the rectangle kind, and the same fields are overwritten with the cell bounds.
		/// </summary>
		[System.Runtime.InteropServices.DllImport("User32.dll")]
		static extern int SendMessage( 
			IntPtr hWnd,		// handle to destination window 
			int uMsg,			// message 
			int wParam,			// first message parameter 
			ref RECT lParam 	// second message parameter 
			); 

		/// <summary>
		/// The wParam is the array length, and the array receives one column index per display
		/// position.
		/// </summary>
		[System.Runtime.InteropServices.DllImport("User32.dll")]
		static extern int SendMessage( 
			IntPtr hWnd,		// handle to destination window 
			int uMsg,			// message 
			int wParam,			// first message parameter 
			int[] lParam 		// second message parameter 
			);

		/// <summary>
		/// Event raised when an EditBox has been Shown to the user
		/// </summary>
		public event EditBoxShownArgs EditBoxShown;
		/// <summary>
		/// Event raised when a cell value has been changed
		/// </summary>
		public event CellValueChangedArgs CellValueChanged;
		/// <summary>
		/// Event raised when the ListView has been scrolled
		/// </summary>
		public event EventHandler ScrollEvent;

		/// <summary>
		/// The open edit box, or null. After Escape it is hidden but kept, so code that checks
		/// Visible skips it while code that only checks for null still uses it.
		/// </summary>
		private TextBox editBox;
		/// <summary>
		/// Column metadata from PopulateColumns, indexed by the same column index as Columns and
		/// SubItems.
		/// </summary>
		private ColumnItem[] myColumns;
		/// <summary>
		/// The cell being edited. HitTest writes straight into both, leaving -1 when nothing
		/// editable is hit.
		/// </summary>
		private int currRow,currCol;
		/// <summary>
		/// Armed when the caret reaches the start or the end of the text, so a second key press at
		/// that position can be told apart from the first.
		/// </summary>
		private bool moveLOnNextKey;
		private bool moveROnNextKey;
		/// <summary>
		/// Set after ProcessCmdKey has moved back for Shift+Tab, so the Tab branch of
		/// editBox_KeyDown does not move forward again for the same press; it is cleared at the end
		/// of each KeyDown.
		/// </summary>
		private bool shiftTabed;

		protected override void WndProc(ref System.Windows.Forms.Message m) 
		{
			// Catch scrolling messages, ugly hack
			if(m.Msg == WM_VSCROLL || m.Msg == WM_HSCROLL ||
				m.Msg == WM_KEYDOWN || m.Msg == WM_MOUSEWHEEL) 
			{
				// Scroll, wheel and key-down messages sent to the list window itself all raise
				// ScrollEvent; the constructor's handler then commits and closes a visible edit
				// box.
				if(ScrollEvent != null) 
				{
					ScrollEvent(this,null);
				}
			}

			// Catch the notify message
			if(m.Msg == WM_NOTIFY)
			{
				// Now convert the lParam into a NMHDR structure
				NMHDR nmhdr = (NMHDR)m.GetLParam(typeof(NMHDR));

				// Check for header messages only
				if(nmhdr.code == HDN_BEGINTRACKA || nmhdr.code == HDN_BEGINTRACKW)
				{
					// Dragging a column divider changes every cell's bounds, so a visible edit box
					// is committed if its text validates, or discarded if not, and is disposed
					// either way.
					if(editBox != null)
					{
						if(editBox.Visible)
						{
							// Close the edit box when the user starts resizing the header
							if(this.Validate(editBox.Text,currCol)) {
								this.SetColWidth(editBox.Text,editBox.Font,currCol);
								if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) {
									this.Items[currRow].SubItems[currCol].Text = editBox.Text;
									CellValueChanged(currRow);
								}
								EditBoxShown(currRow);
							}
							editBox.Dispose();
							editBox = null;
						}
					}
				}
			}

			// The base procedure still runs for every message, including those handled above, so
			// scrolling and header tracking work as usual.
			base.WndProc (ref m);
		}

		/// <summary>
		/// Get the current column.
		/// </summary>
		public int CurrColumn {
			get {
				return currCol;
		}
		}

		/// <summary>
		/// Creates a new ListView with grid features
		/// </summary>
		public ListViewEx()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// Subitems only appear as separate cells in details view, and the rectangle lookups
			// below depend on that layout.
			this.View = System.Windows.Forms.View.Details;
			this.GridLines = true;
			this.FullRowSelect = true;

			// The only context-menu entry blanks the selected row, as done in mi_Click.
			this.mi = new System.Windows.Forms.MenuItem("Delete");
			this.mi.Click +=new EventHandler(mi_Click);
			System.Windows.Forms.ContextMenu con = new System.Windows.Forms.ContextMenu(new System.Windows.Forms.MenuItem[] {this.mi});
			this.ContextMenu = con;

			// MouseDown commits or hides the current box before MouseUp opens a new one; scrolling
			// and header clicks close the box through their own handlers.
			this.MouseDown +=new MouseEventHandler(ListViewEx_MouseDown);
			this.MouseUp +=new MouseEventHandler(ListViewEx_MouseUp);
			this.ScrollEvent +=new EventHandler(ListViewEx_ScrollEvent);
			this.ColumnClick +=new ColumnClickEventHandler(ListViewEx_ColumnClick);

			// Double buffering with all painting in WM_PAINT reduces flicker while the edit box
			// moves over the grid.
			SetStyle(ControlStyles.DoubleBuffer,true);	// reduce flickering
			SetStyle(ControlStyles.AllPaintingInWmPaint,true);
			SetStyle(ControlStyles.ResizeRedraw,true);
			SetStyle(ControlStyles.EnableNotifyMessage, true);
		}

		/// <summary>
		/// Disables the delete option in the right click menu
		/// </summary>
		/// <param name="disable"></param>
		public void DisableContext(bool disable) {
			if(this.mi != null) {
				this.mi.Enabled = !disable;
			}
		}

		/// <summary>
		/// Closes the edit box if open
		/// </summary>
		public void CloseEditBox()
		{
			// The commit sequence here is shared with the scroll, header and column-click paths.
			// CellValueChanged is raised only when the text differs from the cell, EditBoxShown is
			// raised after any valid commit, and neither is null-checked, so both events need a
			// subscriber before editing starts.
			if(editBox!=null)
			{
				if(editBox.Visible)
				{
					// Text that fails Validate is dropped silently, and the cell keeps its old
					// value.
					if(this.Validate(editBox.Text,currCol)) {
						this.SetColWidth(editBox.Text,editBox.Font,currCol);
						if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) {
							this.Items[currRow].SubItems[currCol].Text = editBox.Text;
							CellValueChanged(currRow);
						}
						EditBoxShown(currRow);
					}
					editBox.Dispose();
					editBox = null;
				}
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
		}
		#endregion

		/// <summary>
		/// Maps a client point to a row, a column and that cell's rectangle. It returns false when
		/// no row is under the point, when the list has one column or fewer, or when the hit column
		/// is read-only, so clicks on read-only cells open no editor.
		/// </summary>
		private bool HitTest(Point hitPoint,out int row,out int column,out Rectangle rect)
		{
			bool hit = false;
			rect = new Rectangle();
			row = column = -1;
			RECT r;

			// Get the item at X,Y
			ListViewItem currentItem = this.GetItemAt(hitPoint.X,hitPoint.Y);

			if(currentItem != null && this.Columns.Count > 1) 
			{
				// Now figure out which cell
				if(this.AllowColumnReorder) 
				{
					// If the order array cannot be fetched (a zero return), nothing is hit.
					int[] colOrder = new int[this.Columns.Count];
					if(SendMessage(this.Handle,//handle 
						LVM_GETCOLUMNORDERARRAY, //message 
						this.Columns.Count,//total number of columns 
						colOrder // order array 
						) != 0)
					{
						int col;
						RECT[] r1 = new RECT[this.Columns.Count];
						for(col=0 ; col < this.Columns.Count ; col++) 
						{
							// top selects the subitem and left 0 asks for its full bounds; each
							// result is stored under the column index taken from colOrder.
							r1[colOrder[col]].top = col;
							r1[colOrder[col]].left = 0;
							SendMessage(this.Handle,	// handle to destination window 
								LVM_GETSUBITEMRECT,		// message 
								currentItem.Index,		// row index
								ref r1[colOrder[col]]		// coordinates 
								);
						}
						// Asking for subitem 0 returns the bounds of the whole row, so its
						// rectangle is rebuilt next to a neighbouring entry using the header width
						// Columns[0].Width.
						for(col = 0 ; col <colOrder.Length ; col++) 
						{
							if(colOrder[col] == 0) 
							{
								break;
							}
						}
						if(col > 0) 
						{
							r1[col].left = r1[col-1].right;
							r1[col].right = r1[col].left + this.Columns[0].Width;
						}
						else 
						{
							r1[0].left = r1[1].left - this.Columns[0].Width;
							r1[0].right = r1[1].left;
						}
						for(int i = 0 ; i<r1.Length ; i++) 
						{
							if(hitPoint.X >= r1[i].left & hitPoint.X <= r1[i].right)
							{
								row = currentItem.Index;
								column = colOrder[i];
								rect = new Rectangle(r1[i].left,r1[i].top,r1[i].right-r1[i].left,r1[i].bottom-r1[i].top);
								hit = true;
								break;
							}
						}
					}
				}
				else 
				{

					// Without reordering, subitems 1 onwards are checked left to right. A point
					// left of subitem 1 belongs to column 0, whose rectangle is placed just before
					// it: with Columns[0].Width 80 and subitem 1 starting at x 80, a click at x 30
					// gives a rectangle from 0 to 80. A point right of the last column hits
					// nothing.
					for(int j=1 ; j <= this.Columns.Count-1 ; j++) 
					{
						r = new RECT();						
						r.top = j;
						r.left = 0;

						if(SendMessage(this.Handle,	// handle to destination window 
							LVM_GETSUBITEMRECT,// message 
							currentItem.Index,// row index (zero based)
							ref r // coordinates 
							) != 0) 
						{
							if(hitPoint.X < r.left)
							{
								row = currentItem.Index;
								column = 0;
								rect = new Rectangle(r.left-this.Columns[0].Width,r.top,this.Columns[0].Width,r.bottom-r.top);
								hit = true;
								break;
							}
							else 
							{
								if(hitPoint.X >= r.left & hitPoint.X <= r.right)
								{
									row = currentItem.Index;
									column = j;
									rect = new Rectangle(r.left,r.top,r.right-r.left,r.bottom-r.top);
									hit = true;
									break;
								}				
							}
						}
					}
				}
			}
			// On a miss column is still -1, so the array index throws and the empty catch returns
			// hit, which is false.
			try
			{
				if(this.myColumns[column].readOnly)
					return false;
			}
			catch{}

			return hit;
		}

		/// <summary>
		/// Returns the edit-box bounds for a target cell and may change the target on the way. It
		/// can skip read-only columns, writing the new cell to currRow and currCol, and it can
		/// append a blank row. It returns Rectangle.Empty when the row is past the 15-row limit or
		/// no rectangle is found, and callers then leave the box where it is.
		/// </summary>
		private Rectangle GetCellRectangle(int row,int column) 
		{
			RECT r;
			Rectangle rec = new Rectangle();

			// Skip readonly columns
			if(!this.usingArrowKeys && myColumns[column].readOnly) 
			{
				// Only moves that are not arrow keys skip read-only columns; arrow keys can stop
				// on a read-only cell, where callers set the box to ReadOnly.
				if(this.goingBackward) 
					GetPreviousEditableCell(out row,out column);
				else 
					GetNextEditableCell(out row,out column);

				this.goingBackward = false;
			}
			// The arrow flag applies to a single move and is cleared on every call.
			this.usingArrowKeys = false;

			// Get the item at X,Y
			ListViewItem currentItem;
			// A row index equal to Items.Count means the move went one row past the end.
			try
			{
				currentItem = this.Items[row];
			}
			catch(ArgumentOutOfRangeException) 
			{
				// Example: with 4 rows, moving to row 4 appends a blank row and edits it; with 15
				// rows nothing is added and an empty rectangle comes back.
				if(this.Items.Count < 15) 
				{
					this.Items.Add(this.GetEmptyItem());
					currentItem = this.Items[row];
				}
				else 
				{
					currentItem = null;
				}
			}

			if(currentItem != null && this.Columns.Count > 1) 
			{
				// Now figure out which cell
				if(this.AllowColumnReorder) 
				{
					// The display-order lookup is the same as in HitTest, but the rectangle is
					// chosen by column index instead of by x position.
					int[] colOrder = new int[this.Columns.Count];
					if(SendMessage(this.Handle,//handle 
						LVM_GETCOLUMNORDERARRAY, //message 
						this.Columns.Count,//total number of columns 
						colOrder // order array 
						) != 0)
					{
						int col;
						RECT[] r1 = new RECT[this.Columns.Count];
						for(col=0 ; col < this.Columns.Count ; col++) 
						{
							r1[colOrder[col]].top = col;
							r1[colOrder[col]].left = 0;
							SendMessage(this.Handle,	// handle to destination window 
								LVM_GETSUBITEMRECT,		// message 
								currentItem.Index,		// row index
								ref r1[colOrder[col]]		// coordinates 
								);
						}
						for(col = 0 ; col <colOrder.Length ; col++) 
						{
							if(colOrder[col] == 0) 
							{
								break;
							}
						}
						if(col > 0) 
						{
							r1[col].left = r1[col-1].right;
							r1[col].right = r1[col].left + this.Columns[0].Width;
						}
						else 
						{
							r1[0].left = r1[1].left - this.Columns[0].Width;
							r1[0].right = r1[1].left;
						}
						for(int i = 0 ; i<r1.Length ; i++) 
						{
							if(column == colOrder[i])
							{
								rec = new Rectangle(r1[i].left,r1[i].top,r1[i].right-r1[i].left,r1[i].bottom-r1[i].top);
								break;
							}
						}
					}
				}
				else 
				{
					r = new RECT();						
					r.top = column;
					r.left = 0;

					if(SendMessage(this.Handle,	// handle to destination window 
						LVM_GETSUBITEMRECT,// message 
						currentItem.Index,// row index (zero based)
						ref r // coordinates 
						) != 0) 
					{
						// Subitem 0's bounds span the whole row, so only its height and left edge
						// are kept, with Columns[0].Width as the width.
						if(column == 0) 
						{
							rec = new Rectangle(r.left,r.top,this.Columns[0].Width,r.bottom-r.top);
						}
						else 
						{
							rec = new Rectangle(r.left,r.top,r.right-r.left,r.bottom-r.top);
						}
					}
				}
			}
			return rec;
		}

		/// <summary>
		/// Gets the previous editable cell, only called when the users uses the keys
		/// </summary>
		/// <param name="row"></param>
		/// <param name="column"></param>
		private void GetPreviousEditableCell(out int row ,out int column) 
		{
			// The scan starts at currCol itself. Callers have already stepped left onto a
			// read-only column, so that column is passed over. Example: read-only flags [false,
			// false, true, false] with currCol 2 give column 1 on the same row.
			row = column = -1;
			for(int col = this.currCol;col > -1;col--) 
			{
				if(!myColumns[col].readOnly) 
				{
					column = col;
					row = this.currRow;
					break;
				}
			}
			// No editable column lies to the left, so move to the last editable column of the row
			// above. On row 0, it stays on row 0 at the first editable column.
			if(column == -1){
				for(int r = this.myColumns.Length-1;r > -1;r--) 
				{
					if(!myColumns[r].readOnly) 
					{
						column = r;
						this.currRow--;
						if(this.currRow <= -1) 
						{
							this.currRow = 0;
							row = 0;
							for(int c = 0;c < this.myColumns.Length;c++) 
							{
								if(!myColumns[c].readOnly) 
								{
									column = c;
									break;
								}
							}
							break;
						}
						row = this.currRow;
						break;
					}
				}

			}
			this.currRow = row;
			this.currCol = column;
		}

		/// <summary>
		/// Gets the next editable cell, only called when the users uses the keys
		/// </summary>
		/// <param name="row"></param>
		/// <param name="column"></param>
		private void GetNextEditableCell(out int row ,out int column) 
		{
			// The scan starts right of currCol. If nothing editable remains on the row, the first
			// editable column of the next row is used. Example: flags [false, false, true] on row
			// 3 at column 2 give row 4, column 0. The result is also written back to currRow and
			// currCol.
			row = column = -1;
			Console.WriteLine("currCol" + this.currCol.ToString());
			for(int col = this.currCol+1;col < this.myColumns.Length;col++) 
			{
				if(!myColumns[col].readOnly) 
				{
					column = col;
					row = this.currRow;
					break;
				}
			}
			Console.WriteLine("GetNextEditableCell" + column.ToString());
			if(column == -1){
				for(int r = 0;r < this.myColumns.Length;r++) 
				{
					if(!myColumns[r].readOnly) 
					{
						column = this.currCol = r;
						// Row 14 is the last of the 15 allowed rows, so a wrap there stays on row
						// 14 and returns to its first editable column.
						if(this.currRow<14)
							this.currRow++;
						row = this.currRow;
						break;
					}
				}
			}
			this.currRow = row;
			this.currCol = column;
		}

		/// <summary>
		/// Populate rows in the ListView
		/// </summary>
		/// <param name="items"></param>
		public void PopulateItems(ListViewItem[] items) 
		{
			// One blank row is appended after the given items while fewer than 15 rows exist,
			// giving the user a row to type into. GetEmptyItem needs myColumns, so PopulateColumns
			// must already have run.
			if(items != null) 
			{
				foreach(ListViewItem item in items)
				{
					this.Items.Add(item);
				}
			}
			if(this.Items.Count < 15) 
			{
				this.Items.Add(this.GetEmptyItem());
			}
		}

		/// <summary>
		/// Populate columns in the ListView
		/// </summary>
		/// <param name="columns"></param>
		public void PopulateColumns(ColumnItem[] columns) 
		{
			// Header columns are appended to any existing ones while myColumns is replaced, so
			// indexes only line up on a list that had no columns yet.
			this.myColumns = columns;
			foreach(ColumnItem col in this.myColumns) 
			{
				// A dataType of "System.String" is left-aligned and every other type is
				// right-aligned; the same strings drive Validate.
				this.Columns.Add(col.caption,col.width,(col.dataType == "System.String" ? System.Windows.Forms.HorizontalAlignment.Left : System.Windows.Forms.HorizontalAlignment.Right));
			}
		}

		/// <summary>
		/// Creates a new rows with empty values
		/// </summary>
		/// <returns></returns>
		private ListViewItem GetEmptyItem() 
		{
			// One empty string per column makes sure every subitem exists, so later SubItems[col]
			// lookups on a new row stay in range.
			string[] colors = new string[this.myColumns.Length];
			for(int i=0;i<this.myColumns.Length;i++)
				colors[i]="";

			return new ListViewItem(colors);
		}

		private void ListViewEx_MouseUp(object sender, MouseEventArgs e)
		{
			if(e.Button == MouseButtons.Left) 
			{
				// Any leftover box, for example one hidden by MouseDown or Escape, is disposed
				// before a new one is placed at the hit cell.
				if(editBox != null) 
				{
					editBox.Dispose();
					editBox = null;
				}

				Rectangle rc = new Rectangle();

				//Test if the user clicked on the ListView somewhere we can display a textbox
				if(HitTest(new Point(e.X,e.Y),out currRow,out currCol,out rc)) 
				{
					if(currRow != -1 && currCol != -1) 
					{
						ShowEditBox(rc,this.Items[currRow].SubItems[currCol].Text);
					}
				}
			}
		}

		private void ShowEditBox(Rectangle rect,string currText) 
		{
			if(!disableGrid) 
			{
				editBox = new TextBoxEx();
				editBox.BorderStyle = BorderStyle.None;
				editBox.BackColor = Color.Aqua;
				editBox.KeyPress +=new KeyPressEventHandler(editBox_KeyPress);
				editBox.KeyUp +=new KeyEventHandler(editBox_KeyUp);
				editBox.KeyDown +=new KeyEventHandler(editBox_KeyDown);
				editBox.MouseUp +=new MouseEventHandler(editBox_MouseUp);
				editBox.TextChanged +=new EventHandler(editBox_TextChanged);

				// Place the textbox and fill it with data
				this.Controls.Add(editBox);
				// The box is a child of the list, so subitem rectangles in client coordinates can
				// be used directly as its bounds.
				editBox.Bounds = rect;
				editBox.Text = currText;

				if(this.myColumns[currCol].readOnly) 
				{
					editBox.ReadOnly = true;
				}

				editBox.Focus();
				EditBoxShown(currRow);
				// Showing a new box closes any suggestion list left from the previous cell.
				if(cb != null) 
				{
					cb.Dispose();
					cb = null;
				}
					
			}
		}

		/// <summary>
		/// Shows the autocomplete suggestions
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void editBox_TextChanged(object sender, EventArgs e)
		{
			// Suggestions are re-queried only in column 0 while the list exists and the box has
			// focus. Text set from the suggestion list arrives while the list holds focus, so it
			// does not trigger another query.
			if(this.currCol == 0 && this.cb != null && this.editBox.Focused) 				
			{
				this.FillProductCombo(InvoiceHelper.GetProductsNewestByPartialCodeSortedByProductCode(this.editBox.Text, System.DateTime.Today), cb);
			}
		}

		private void editBox_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Enter commits the cell and, while fewer than 15 rows exist, appends a blank row and
			// moves down one row in the same column. Example: with 4 rows and row 1 being edited,
			// a fifth row is added and editing moves to row 2. At 15 rows the box stays on its
			// cell.
			if(e.KeyChar == '\r') 
			{
				if(this.Validate(editBox.Text,currCol)) {
					this.SetColWidth(editBox.Text,editBox.Font,currCol);
					if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) {
						this.Items[currRow].SubItems[currCol].Text = editBox.Text;
						CellValueChanged(currRow);
					}
					EditBoxShown(currRow);
				}
				if(this.Items.Count < 15) 
				{
					this.Items.Add(this.GetEmptyItem());
					if(this.currRow < 14)
						this.currRow++;
				}
				Rectangle newRec = this.GetCellRectangle(currRow,currCol);
				if(newRec != Rectangle.Empty) 
				{
					editBox.Bounds = newRec;
					editBox.Text = this.Items[currRow].SubItems[currCol].Text;
					editBox.ReadOnly = myColumns[currCol].readOnly;
				}
			}

			// Escape (character 27) keeps valid text just like Enter and then only hides the box,
			// which stays non-null until MouseDown, MouseUp or EndEdit disposes it.
			if(e.KeyChar == 27) 
			{
				if(this.Validate(editBox.Text,currCol)) {
					this.SetColWidth(editBox.Text,editBox.Font,currCol);
					if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) {
						this.Items[currRow].SubItems[currCol].Text = editBox.Text;
						CellValueChanged(currRow);
					}
					EditBoxShown(currRow);
				}
                editBox.Hide();
                Console.WriteLine("hide");
			}
        }

		/// <summary>
		/// Scrollevent the close the editbox
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void ListViewEx_ScrollEvent(object sender, EventArgs e)
		{
			// Scrolling moves the cells under the box, so a visible box is committed and closed.
			if(editBox!=null)
			{
				if(editBox.Visible)
				{
					if(this.Validate(editBox.Text,currCol)) {
						this.SetColWidth(editBox.Text,editBox.Font,currCol);
						if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) {
							this.Items[currRow].SubItems[currCol].Text = editBox.Text;
							CellValueChanged(currRow);
						}
						EditBoxShown(currRow);
					}
					editBox.Dispose();
					editBox = null;
				}
			}
		}

		private void ListViewEx_MouseDown(object sender, MouseEventArgs e)
		{
			// The box is hidden at once; what happens next depends on which cell the click hits.
			if(editBox != null) 
			{
                editBox.Hide();
                Console.WriteLine("hide");

                // HitTest overwrites currRow and currCol, so the cell being edited is remembered
                // first and the commit is written there.
                int lastRow = this.currRow;
				int lastCol = this.currCol;
				Rectangle rc;

				// Check if the user has moved the mouse in the listview
				if(HitTest(new Point(e.X,e.Y),out currRow,out currCol,out rc)) 
				{
					// A click on another row commits to the old cell and disposes the box; MouseUp
					// then opens a box on the new cell.
					if(lastRow != currRow) 
					{
						if(currRow == -1 && this.Items.Count < 15) 
						{
							this.Items.Add(this.GetEmptyItem());
							currRow = this.Items.Count-1;
							currCol = 0;
						}
						if(this.Validate(editBox.Text,lastCol)) 
						{
							this.SetColWidth(editBox.Text,editBox.Font,lastCol);
							if(this.Items[lastRow].SubItems[lastCol].Text != editBox.Text) 
							{
								this.Items[lastRow].SubItems[lastCol].Text = editBox.Text;
								CellValueChanged(lastRow);
							}
							EditBoxShown(currRow);
						}
						editBox.Dispose();
						editBox = null;
						return;
					}

					// On the same row with a different column, the text is committed to the old
					// column before the box is disposed.
					if(lastCol != currCol) 
					{
						if(this.Validate(editBox.Text,lastCol)) 
						{
							this.SetColWidth(editBox.Text,editBox.Font,lastCol);
							if(this.Items[lastRow].SubItems[lastCol].Text != editBox.Text) 
							{
								this.Items[lastRow].SubItems[lastCol].Text = editBox.Text;
								CellValueChanged(currRow);
							}
							EditBoxShown(currRow);
						}
					}
					else if(this.Items[lastRow].SubItems[lastCol].Text != "")
					{
						// manually set the editbox text, needed since the listview might have been scrolled
						editBox.Text = this.Items[lastRow].SubItems[lastCol].Text;
					}
					// On the same row the box is disposed in every case, so MouseUp always creates
					// a fresh one.
					editBox.Dispose();
					editBox = null;
				}
			}
		}

		private bool IsLastRowEmpty() 
		{
			// Treats the last row as empty when every subitem has zero-length text. The list needs
			// at least one row.
			bool allEmpty = true;
			foreach(ListViewItem.ListViewSubItem col in this.Items[this.Items.Count-1].SubItems) 
			{
				if(col.Text != "") 
				{
					allEmpty = false;
					break;
				}
			}
			return allEmpty;
		}

		private void mi_Click(object sender, EventArgs e)
		{
			// delete selected item
			if(this.SelectedItems.Count > 0) 
			{
				// Deletion blanks every subitem of the first selected row instead of removing it,
				// so the row count and the 15-row limit are left as they are. A row with only
				// whitespace is left alone.
				bool col1HasText = false;
				this.currRow = this.SelectedItems[0].Index;

				foreach(ListViewItem.ListViewSubItem col in this.SelectedItems[0].SubItems) 
				{
					if(col.Text.Trim() != "") 
					{
						col1HasText = true;
					}
				}
				if(col1HasText) {
					foreach(ListViewItem.ListViewSubItem col in this.Items[this.currRow].SubItems) 
					{
						col.Text = "";
					}
					if(this.Items.Count == 0) 
					{
						this.Items.Add(this.GetEmptyItem());
					}
				}
			}
			// Both events are raised even when nothing is selected, using whatever row currRow
			// already holds.
			CellValueChanged(currRow);
			EditBoxShown(currRow);
		}

		/// <summary>
		/// Sets the column with, called when the text is changed
		/// </summary>
		/// <param name="text"></param>
		/// <param name="font"></param>
		/// <param name="col"></param>
		private void SetColWidth(string text,Font font,int col)
		{
			// Columns only ever grow, to the measured text width plus 10 pixels. Example: text
			// measuring 123.4 rounds to 123, so a 100-pixel column becomes 133. It measures with
			// editBox, so a box must exist.
			if(Convert.ToInt32(editBox.CreateGraphics().MeasureString(text,editBox.Font).Width) > this.Columns[col].Width) 
			{
				this.Columns[col].Width = Convert.ToInt32(editBox.CreateGraphics().MeasureString(text,font).Width) + 10;
			}
		}

		private void ListViewEx_ColumnClick(object sender, ColumnClickEventArgs e)
		{
			// Closes the editbox
			if(editBox!=null)
			{
				// A header click ends the edit the same way as CloseEditBox.
				if(editBox.Visible)
				{
					if(this.Validate(editBox.Text,currCol)) {
						this.SetColWidth(editBox.Text,editBox.Font,currCol);
						if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) {
							this.Items[currRow].SubItems[currCol].Text = editBox.Text;
							CellValueChanged(currRow);
						}
						EditBoxShown(currRow);
					}
					editBox.Dispose();
					editBox = null;
				}
			}
		}

		/// <summary>
		/// Override for the CmdKeyboard to manually manage the shift - tab and ctrl - enter commands
		/// </summary>
		/// <param name="msg"></param>
		/// <param name="keyData"></param>
		/// <returns></returns>
		protected override bool ProcessCmdKey(ref System.Windows.Forms.Message msg,System.Windows.Forms.Keys keyData)
		{
			// Key presses in the child edit box pass through this override, so Shift+Tab and
			// Ctrl+Enter are handled here before the box's own key events.
			if(msg.Msg == WM_KEYDOWN | msg.Msg == WM_SYSKEYDOWN) 
			{
				// Keys.Back (8) adds no bits to Keys.Tab (9), so this mask equals Shift+Tab.
				if(keyData == (System.Windows.Forms.Keys.Tab|System.Windows.Forms.Keys.Back|System.Windows.Forms.Keys.Shift))
				{
					if(editBox != null) 
					{
						goingBackward = true;
						// Moves one column left, or from column 0 to the last column of the row
						// above. At row 0, column 0 the position stays put, and GetCellRectangle
						// then searches leftwards past read-only columns.
						if(currCol > 0) 
						{
							currCol--;
						}
						else if(currRow != 0) 
						{
							currCol = this.myColumns.Length-1;
							currRow--;
						}
						Rectangle newRec = this.GetCellRectangle(currRow,currCol);
						Console.WriteLine(currCol.ToString());
						if(newRec != Rectangle.Empty) 
						{
                            editBox.Bounds = newRec;
                            editBox.Text = this.Items[currRow].SubItems[currCol].Text;
                            editBox.ReadOnly = myColumns[currCol].readOnly;
                        }
						// Stops editBox_KeyDown's Tab branch from moving forward again for this
						// press.
						shiftTabed = true;
					}
				}
				else if(keyData == (Keys.Return|Keys.Control) && currCol == 0) 
				{
					if(editBox != null) 
					{
						editBox.Text = editBox.Text.Trim();
						// Manually create the combobox otherwise known as the suggestion window
						if(this.cb != null) 
						{
							this.cb.Dispose();
							this.cb = null;
						}
						// Any older list is disposed and a new one is placed 2 pixels below the
						// box, filled with products matching the trimmed text and today's date,
						// and given focus.
						cb = new PrireRel.Controls.ComboBox();
						this.Controls.Add(this.cb);
						this.cb.Location = new Point(editBox.Location.X + 2,(editBox.Location.Y + editBox.Height + 2));
						this.cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
						this.cb.Font = new Font("Verdana",8);
						this.cb.Name = "products";
						this.cb.Size = new System.Drawing.Size(400,60);

						this.FillProductCombo(InvoiceHelper.GetProductsNewestByPartialCodeSortedByProductCode(editBox.Text, System.DateTime.Today), this.cb);

						this.cb.SelectedIndexChanged +=new EventHandler(cb_SelectedIndexChanged);
						this.cb.MouseClick +=new MouseEventHandler(cb_MouseClick);
						this.cb.KeyPress +=new KeyPressEventHandler(cb_KeyPress);

						this.cb.BringToFront();
						this.cb.Focus();
					}
				}
			}
			// The keys are never consumed here; the base result is always returned.
			return base.ProcessCmdKey(ref msg, keyData);
		}

		private void cb_MouseClick(object sender, MouseEventArgs e)
		{
			// Marks the next selection change as coming from the mouse, so cb_SelectedIndexChanged
			// also closes the list.
			this.cbMouseUp = true;
		}

		private void cb_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Enter copies the code part of the chosen entry into the box, hides the list and
			// returns focus to the box.
			if(e.KeyChar == '\r') 
			{
				// Close the suggestion window
				if(this.cb.SelectedItem != null && editBox != null) 
				{
					// Entries read "code - description", so the text before the first '-' is
					// taken. Example: "AB12 - Widget" gives "AB12", and a code that itself
					// contains '-' is cut at that hyphen.
					editBox.Text = this.cb.SelectedItem.ToString().Split('-')[0].Trim();
				}
				if(this.cb != null) 
				{
					this.cb.Visible = false;
				}
				if(editBox != null) 
				{
					this.editBox.Focus();
				}
			}
			// Space hides the list without copying. The list is hidden rather than disposed, so cb
			// stays non-null and later typing in column 0 keeps refilling it.
			if(e.KeyChar == ' ') 
			{
				if(this.cb != null) 
				{
					this.cb.Visible = false;
				}
				if(editBox != null) 
				{
					this.editBox.Focus();
				}
			}
		}

		private void cb_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Use MouseUp because SelectedIndexChanged is called when scrolling
			if(!this.fillingProducts) 
			{
				// Every selection change outside FillProductCombo copies the code into the box,
				// but only a mouse selection closes the list.
				if(this.cb.SelectedItem != null && editBox != null) 
				{
					
					editBox.Text = this.cb.SelectedItem.ToString().Split('-')[0].Trim();
				}
                
                if (this.cbMouseUp)
                {
                    try
                    {
                        if (this.cb != null)
                        {
                            this.cb.Visible = false;
                        }
                    }
                    catch
                    {
                    }
                    finally
                    {
                        if (this.cb != null)
                        {
                            this.cb.Visible = false;
                        }
                    }

                    if (editBox != null)
                    {
                        this.editBox.Focus();
                    }
                    this.cbMouseUp = false;
                }
            }
        }

		// Called when there is a change in the ListView when the suggest window is open
		private void FillProductCombo(IEnumerable<ProductObject> productObjects,PrireRel.Controls.ComboBox comboBox) 
		{
			// The flag stays set until SelectedIndex 0 has been assigned, so the automatic first
			// selection does not overwrite the typed text.
			this.fillingProducts = true;
			comboBox.Items.Clear();
			List<string> prods = new List<string>();

			foreach(ProductObject pro in productObjects) 
			{
				string text = pro.ProductCode + " - " + pro.Description;
				prods.Add(text);
			}

			comboBox.Items.AddRange(prods.ToArray());
			
			// An empty result leaves nothing selected.
			if(comboBox.Items.Count > 0)
			{
				this.cb.SelectedIndex = 0;
			}

			this.fillingProducts = false;
		}
		
		private void editBox_KeyUp(object sender, KeyEventArgs e)
		{
			// Keys catched are left,right,tab,up,down,enter
			if(e.KeyCode == Keys.Left | e.KeyCode == Keys.Right | e.KeyCode == Keys.Tab| e.KeyCode == Keys.Up | e.KeyCode == Keys.Down| e.KeyCode == Keys.Return) 
			{
                
                // After a navigation key the box has already moved, and its text is fully selected
                // so typing replaces it. Any navigation key other than Return closes the
                // suggestion list.
                if (!editBox.ReadOnly) 
				{
					this.editBox.SelectAll();
				}
				if(e.KeyCode != Keys.Return) 
				{
					if(this.cb != null) 
					{
						this.cb.Dispose();
						this.cb = null;
					}
				}
			}
			else 
			{
				// Every other key commits the text at once without widening the column, so
				// CellValueChanged fires per keystroke. Example: typing "12" in a System.Double
				// column fires for "1" and then for "12", while a partial entry such as "-" fails
				// to parse and leaves the cell unchanged.
				if(this.Validate(editBox.Text,currCol)) 
				{
					if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) 
					{
						this.Items[currRow].SubItems[currCol].Text = editBox.Text;
						CellValueChanged(currRow);
					}
					EditBoxShown(currRow);
				}
			}
		}

		// Validate if a datatype can be converted, if not the cell value wont be changed
		private bool Validate(string val,int col) 
		{
			// The column's dataType string picks the parse. Types outside the four listed are
			// invalid unless the text is blank. Parse calls use the current culture. Example:
			// "abc" in a System.Int64 column is false.
			bool isValid = false;
			switch(myColumns[col].dataType) 
			{
				case "System.String":
					isValid = true;
					break;
				case "System.Double":
					try
					{
						double.Parse(val);
						isValid = true;
					}
					catch
					{
					}
					break;
				case "System.Boolean":
					try
					{
						bool.Parse(val);
						isValid = true;
					}
					catch
					{
					}
					break;
				case "System.Int64":
					try
					{
						Int64.Parse(val);
						isValid = true;
					}
					catch
					{
					}
					break;
			}
			// Blank or whitespace text is always accepted, so any cell can be cleared.
			if(val.Trim() == "") 
			{
				isValid = true;
			}
			return isValid;
		}

		private bool IsEndOfText() 
		{
			// Empty text counts as the end at once. Otherwise the first call with the caret at the
			// end only arms moveROnNextKey, and a second such call returns true and disarms it.
			if(editBox != null) 
			{
				if(editBox.Text.Length == 0) {
					return true;
				}

				if(editBox.SelectionStart == editBox.Text.Length && this.moveROnNextKey) 
				{
					this.moveROnNextKey = false;
					return true;
				}
				else if(editBox.SelectionStart == editBox.Text.Length) 
				{
					this.moveROnNextKey = true;
				}
			}
			return false;
		}

		private bool IsBeginOfText() 
		{
			// The same two-step check as IsEndOfText, at caret position 0, using moveLOnNextKey.
			if(editBox != null) 
			{
				if(editBox.Text.Length == 0) {
					return true;
				}

				if(editBox.SelectionStart == 0 && this.moveLOnNextKey) 
				{
					this.moveLOnNextKey = false;
					return true;
				}
				else if(editBox.SelectionStart == 0) 
				{
					this.moveLOnNextKey = true;
				}
			}
			return false;
		}

		private bool GotTopCell() 
		{
			return false;
		}

		private bool GotBottomCell() 
		{
			return false;
		}

		public void EndEdit() 
		{
			// Ends editing for outside callers: the suggestion list is disposed, valid text is
			// written only to a column that is not read-only, and the box is disposed even if
			// hidden. EditBoxShown is not raised here.
			if(this.cb != null) 
			{
				this.cb.Dispose();
				this.cb = null;
			}
			if(editBox != null) 
			{
				if(Validate(editBox.Text,currCol)) {
					this.SetColWidth(editBox.Text,editBox.Font,currCol);
					if(this.Items[currRow].SubItems[currCol].Text != editBox.Text && !myColumns[currCol].readOnly) {
						this.Items[currRow].SubItems[currCol].Text = editBox.Text;
						CellValueChanged(currRow);
					}
				}
				editBox.Dispose();
				editBox = null;
			}
		}

		private void editBox_MouseUp(object sender, MouseEventArgs e)
		{
			// A click that puts the caret at either end arms the matching move flag.
			if(editBox.SelectionStart == editBox.Text.Length) 
			{
				this.moveROnNextKey = true;
			}
			else if(editBox.SelectionStart == 0) 
			{
				this.moveLOnNextKey = true;
			}
			if(!editBox.ReadOnly) 
			{
				this.editBox.SelectAll();
			}
			// Clicking into any column but 0 closes the suggestion list.
			if(this.currCol != 0) 
			{
				if(this.cb != null) 
				{
					this.cb.Dispose();
					this.cb = null;
				}
			}
		}

		// Hook to the KeyDown so we can stop the system from processing tab,left and right keys
		private void editBox_KeyDown(object sender, KeyEventArgs e)
		{
			// Arrow keys and Tab first commit the current text, then change currRow or currCol,
			// and then move the box to the new cell.
			if((e.KeyCode == Keys.Left)|| (e.KeyCode == Keys.Right)||(e.KeyCode == Keys.Tab) || (e.KeyCode == Keys.Up) || (e.KeyCode == Keys.Down)) 
			{
				if(e.KeyCode != Keys.Return) 
				{
					if(this.cb != null) 
					{
						this.cb.Dispose();
						this.cb = null;
					}
				}
				if(this.Validate(this.editBox.Text,currCol)) 
				{
					this.SetColWidth(editBox.Text,editBox.Font,currCol);
					if(this.Items[currRow].SubItems[currCol].Text != editBox.Text) 
					{
						this.Items[currRow].SubItems[currCol].Text = editBox.Text;
						CellValueChanged(currRow);
					}
					EditBoxShown(currRow);
				}
				// Left and Right stop at the first and last columns. Only Left sets goingBackward,
				// and only when it actually moves.
				if(e.KeyCode == Keys.Left) 
				{
					this.usingArrowKeys = true;
					if(currCol > 0)
					{
						this.goingBackward = true;
						currCol--;
					}
				}
				else if(e.KeyCode == Keys.Right) 
				{
					this.usingArrowKeys = true;
					if(currCol < (this.Columns.Count-1))
					{
						currCol++;
					}
				}
				else if(e.KeyCode == Keys.Up) 
				{
					this.usingArrowKeys = true;
					if(currRow != 0) 
					{
						currRow--;
					}
				}
				else if(e.KeyCode == Keys.Down) 
				{
					this.usingArrowKeys = true;
					// Down stops at row 14. Moving onto the row just past the last one lets
					// GetCellRectangle append it: with 5 rows, Down on row 4 gives row 5, which is
					// added.
					if(currRow != this.Items.Count && currRow < 14) 
					{
						currRow++;
					}
				}
				// Tab does not set usingArrowKeys, so it skips read-only columns and can wrap to
				// the next row through GetNextEditableCell.
				if(e.KeyCode == Keys.Tab && !this.shiftTabed) 
				{
					goingBackward = false;
					if(currCol < (this.Columns.Count-1))
					{
						currCol++;
					}
				}
				// When the target is out of range the rectangle is empty and the box keeps its old
				// position and text.
				Rectangle newRec = this.GetCellRectangle(currRow,currCol);
				Console.WriteLine(currCol.ToString());
				if(newRec != Rectangle.Empty) 
				{
					editBox.Bounds = newRec;
					editBox.Text = this.Items[currRow].SubItems[currCol].Text;
					editBox.ReadOnly = myColumns[currCol].readOnly; 
				}
			}
			// Cleared on every key-down, so the Shift+Tab suppression lasts for a single press.
			this.shiftTabed = false;
		}
	
		#region Structures
		/// <summary>
		/// Field order matches the Win32 RECT layout, since it is passed by reference to
		/// SendMessage.
		/// </summary>
		private struct RECT 
		{
			public int left;	
			public int top;
			public int right;
			public int bottom;
		}

		/// <summary>
		/// Only code is read from this header, to recognise the header-tracking notifications.
		/// </summary>
		private struct NMHDR 
		{
			public int hwndFrom;
			public int idFrom;
			public int code;
		}

		/// <summary>
		/// Per-column settings: caption and width build the header, dataType selects alignment and
		/// validation, and readOnly controls hit testing, navigation and whether the box is
		/// editable.
		/// </summary>
		public struct ColumnItem 
		{
			public string caption;
			public string dataType;
			public int width;
			public bool readOnly;
			public bool addSumRow;
		}
		#endregion
	}
}
