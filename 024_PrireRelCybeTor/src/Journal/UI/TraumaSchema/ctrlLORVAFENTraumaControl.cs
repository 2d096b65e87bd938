/*
 * Two WinForms user controls show a grid of trauma findings with one column per tooth in cols, a
 * last remarks column, and one row per entry in rows. Each control builds its grid in Init, then
 * maps each row number, counted from 1, to a LORVAFENTraumaGridRowRange whose EventSpace and
 * IsValid supply the allowed values. When a cell gets focus, the control builds a text of that
 * row's allowed values, or of the remarks cell, and hands it out through
 * GridCellDescriptionChanged. When a cell value changes, it checks the value for that row and
 * tooth, and warns and clears the cell if it is refused. The record variant also filters allowed
 * values by tooth, fills the status row with "1" once another row of that tooth is filled, and
 * offers GetColumnIndex.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.BM.Trauma;

namespace PrireRel.CybeTor.Journal.UI.TraumaSchema
{
	/// <summary>
	/// Interaction logic for Trauma UI
	/// </summary>
	public class ctrlLORVAFENTraumaControl : System.Windows.Forms.UserControl
	{
		///////////////////////////////////////////////////////////////////////////////////////
		///////////////////////////////////////////////////////////////////////////////////////
		///////////////////////////////////////////////////////////////////////////////////////
		// User Interface Component Declarations

		#region User Interface Components

		internal PrireRel.Controls.Grid Grid1;
		internal System.Windows.Forms.Panel Panel1;

		/// <summary>
		/// Row captions in grid order; index 0 here lines up with key 1 in rowDefinitions, so the
		/// six captions match the six range codes added in Init.
		/// </summary>
		private string[] rows = new string[] {"Tandstatus", "Perkussionsømhed", "Ankylosetone", "Løsning", "Farve", "Sensibilitet"};
		/// <summary>
		/// Column captions in grid order, tooth codes first; the final "Bemærkninger" entry is the
		/// free-text remarks column that the value check skips.
		/// </summary>
		private string[] cols = new string[]{"8+", "7+", "6+", "5+", "4+", "3+", "2+", "1+", "+1", "+2", "+3", "+4", "+5", "+6", "+7", "+8", "8-", "7-", "6-", "5-", "4-", "3-", "2-", "1-", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "Bemærkninger"};
		internal System.Windows.Forms.Panel Panel2;
		internal PrireRel.Controls.Label LabelDateHdr;
		internal PrireRel.Controls.GUIWatcher guiWatcher1;
		internal System.Windows.Forms.Label LabelDate;
		private IContainer components;

        #endregion

        #region User Interface Components Event Handling
        #endregion 

        #region Helper Functions

        // Constructer Init code
        private System.Collections.Generic.Dictionary<int, LORVAFENTraumaGridRowRange> rowDefinitions; 
        
		/// <summary>
		/// InitializeComponent must run before Init, because Init configures Grid1, which only
		/// exists once the designer code has created it.
		/// </summary>
		public ctrlLORVAFENTraumaControl()
		{
			InitializeComponent();
			Init();
		}	
        
        #region Component Designer generated code
		#pragma warning disable
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.Grid1 = new PrireRel.Controls.Grid();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.Panel2 = new System.Windows.Forms.Panel();
            this.LabelDate = new System.Windows.Forms.Label();
            this.LabelDateHdr = new PrireRel.Controls.Label();
            this.guiWatcher1 = new PrireRel.Controls.GUIWatcher(this.components);
            this.Panel1.SuspendLayout();
            this.Panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // Grid1
            // 
            this.Grid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Grid1.Location = new System.Drawing.Point(0, 23);
            this.Grid1.Name = "Grid1";
            this.guiWatcher1.SetNotifyOnChange(this.Grid1, true);
            this.Grid1.Size = new System.Drawing.Size(840, 101);
            this.Grid1.TabIndex = 0;
            this.Grid1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left;
            // 
            // Panel1
            // 
            this.Panel1.Controls.Add(this.Grid1);
            this.Panel1.Controls.Add(this.Panel2);
            this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Panel1.Location = new System.Drawing.Point(0, 0);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(840, 124);
            this.Panel1.TabIndex = 2;
            // 
            // Panel2
            // 
            this.Panel2.Controls.Add(this.LabelDate);
            this.Panel2.Controls.Add(this.LabelDateHdr);
            this.Panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.Panel2.Location = new System.Drawing.Point(0, 0);
            this.Panel2.Name = "Panel2";
            this.Panel2.Size = new System.Drawing.Size(840, 23);
            this.Panel2.TabIndex = 2;
            // 
            // LabelDate
            // 
            this.LabelDate.Location = new System.Drawing.Point(48, 4);
            this.LabelDate.Name = "LabelDate";
            this.LabelDate.Size = new System.Drawing.Size(144, 15);
            this.LabelDate.TabIndex = 5;
            // 
            // LabelDateHdr
            // 
            this.LabelDateHdr.BackColor = System.Drawing.Color.Transparent;
            this.LabelDateHdr.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelDateHdr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.LabelDateHdr.Location = new System.Drawing.Point(8, 4);
            this.LabelDateHdr.Name = "LabelDateHdr";
            this.LabelDateHdr.Size = new System.Drawing.Size(40, 15);
            this.LabelDateHdr.TabIndex = 2;
            this.LabelDateHdr.Text = "Dato:";
            // 
            // ctrlLORVAFENTraumaControl
            // 
            this.Controls.Add(this.Panel1);
            this.Name = "ctrlLORVAFENTraumaControl";
            this.Size = new System.Drawing.Size(840, 124);
            this.Panel1.ResumeLayout(false);
            this.Panel2.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#pragma warning restore
		#endregion	
     
		/// <summary>
		/// Initializes the user control,
		/// Glue code that connects user interface
		/// with business model); event handlers also set up
		/// </summary>
		private void Init()
		{
			// Init Grid
			this.Grid1.InitGrid(cols, colWidths, rows);
			// Styling is set after InitGrid has laid out columns and rows.
			this.Grid1.Style = PrireRel.Controls.Grid.Styles.Krak;
			this.Grid1.FontGrid = new Font("Verdana", 7, FontStyle.Bold);

            // Keys start at 1, not 0, so callers that see 0-based grid indexes add 1 and callers
            // that see 1-based indexes use them as they are.
            rowDefinitions = new System.Collections.Generic.Dictionary<int, LORVAFENTraumaGridRowRange>();
            rowDefinitions.Add(1, new LORVAFENTraumaGridRowRange("TMTDIE001"));
            rowDefinitions.Add(2, new LORVAFENTraumaGridRowRange("TMTDIE002"));
            rowDefinitions.Add(3, new LORVAFENTraumaGridRowRange("TMTDIE003"));
            rowDefinitions.Add(4, new LORVAFENTraumaGridRowRange("TMTDIE004"));
            rowDefinitions.Add(5, new LORVAFENTraumaGridRowRange("TMTDIE005"));
            rowDefinitions.Add(6, new LORVAFENTraumaGridRowRange("TMTDIE006"));

            // These handlers are removed again in Dispose.
            this.Grid1.CellValueChangedEvent += new EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellValueChangedEvent);
            this.Grid1.CellFocusChangedEvent += new System.EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellFocusChangedEvent);
        }

        /// <summary>
        /// Lets a host receive a readable description of the focused cell, such as a help text for
        /// the allowed values.
        /// </summary>
        public delegate void GridCellDescriptionChangedEventHandler(object sender, DescriptionStringEventArgs e);
        public event GridCellDescriptionChangedEventHandler GridCellDescriptionChanged;
        /// <summary>
        /// Builds the help text for the newly focused cell and raises GridCellDescriptionChanged
        /// with it.
        /// </summary>
        private void Grid1_CellFocusChangedEvent(object sender, PrireRel.Controls.GridCellEventArgs e)
        {
            // Here e.Row and e.Column are treated as 1-based, with 0 skipped, so
            // rowDefinitions[e.Row] is used directly and cols and GetCell get e.Column - 1 and
            // e.Row - 1.
            if (e != null && e.Column != 0 && e.Row != 0 )
            {
                string s = null;
                LORVAFENTraumaGridRowRange r = this.rowDefinitions[e.Row];
                // s starts as null and each allowed value adds a line; if EventSpace is empty, s
                // stays null and the message simply ends after the colon.
                foreach (LORVAFENTraumaGridRowInstance i in r.EventSpace) s += "\n- '" + i.ValidValue + "'    " + i.ValueDescription;

                string str;
                // Columns 1 to 32 are teeth, cols[0] to cols[31]. Column 33 maps to cols[32], the
                // remarks column, so the text shows that cell's current value instead of allowed
                // values.
                if (e.Column < 33)
                    str = "Beskrivelse af lovligt udfaldsrum for '" + r.RowName + "' på tand '" + cols[e.Column-1] + "':" + s;
                else
                    str = "Bemærkning for '" + r.RowName + "': " + System.Environment.NewLine + Grid1.GetCell(e.Column - 1, e.Row - 1).Value;

                // With no subscribers the text is built but not sent.
                if (this.GridCellDescriptionChanged != null)
                    this.GridCellDescriptionChanged(this, new DescriptionStringEventArgs(str));

            }
        }

        /// <summary>
        /// The component designer uses this function to clean up 
        /// resources allocated
        /// </summary>
        /// <param name="disposing">True if disposing</param>
        protected override void Dispose(bool disposing)
        {
            // components is set in InitializeComponent, so after normal construction this branch
            // runs whenever disposing is true.
            if (disposing && components != null)
            {
                // Removing a newly created delegate works because delegates compare equal by
                // target and method, so this detaches the handlers added in Init.
                this.Grid1.CellValueChangedEvent -= new EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellValueChangedEvent);
                this.Grid1.CellFocusChangedEvent -= new System.EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellFocusChangedEvent);
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Checks if legal value in grid
        /// </summary>
        private void Grid1_CellValueChangedEvent(object sender, PrireRel.Controls.GridCellEventArgs e)
		{
			// check if cell is locked or is null or in last column (comments)
			// this control's grid has restrictions (no free text + limited string values)
			// so we check to see if the inputted value is agreed upon by the data specification
			if(!Grid1.GetCell(e.Column, e.Row).Locked && e.Column != cols.GetUpperBound(0))
			{
                // checking for legality
                if(!this.rowDefinitions[e.Row + 1].IsValid(e.Value, cols[e.Column]))
                {
                    // Reached only for an unlocked, non-remarks cell whose value IsValid refuses.
                    // Here e.Row and e.Column index rows and cols from 0, which is why
                    // rowDefinitions is read with e.Row + 1.
                    MessageBox.Show("Den indtastede værdi '" + e.Value + "' i '" + rows[e.Row] + "' på tanden '" + cols[e.Column] + "' er ikke blandt de lovlige værdier.", "Ulovlig værdi", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    // The refused value is replaced by an empty string, so the grid never keeps
                    // it.
                    Grid1.GetCell(e.Column, e.Row).Value = "";
                }
			}
		}


		/// <summary>
		/// Initialize for the creation of a new form
		/// </summary>
		public void ClearGrid()
		{
			// Empties cell values only; the grid layout and rowDefinitions stay as set up in Init.
			this.Grid1.ClearValues();
		}
		#endregion
		#region internal casts definition
		#pragma warning disable
		/// <summary>
		/// Column widths by position in cols: each tooth column gets 20 and the last, remarks
		/// column gets 0. As a static field it is set before any constructor runs, so Init can use
		/// it even though it is declared at the end.
		/// </summary>
		static private int[]	colWidths 	= new int[]{20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 0};
		#pragma warning restore
		#endregion

    }

    /// <summary>
    /// Larger variant with sixteen finding rows, allowed values filtered per tooth, a status row
    /// that fills itself, and a column lookup.
    /// </summary>
    public class ctrlLORVAFENTraumaRecord : System.Windows.Forms.UserControl
    {
        ///////////////////////////////////////////////////////////////////////////////////////
        ///////////////////////////////////////////////////////////////////////////////////////
        ///////////////////////////////////////////////////////////////////////////////////////
        // User Interface Component Declarations

        #region User Interface Components

        internal PrireRel.Controls.Grid Grid1;
        internal System.Windows.Forms.Panel Panel1;

        /// <summary>
        /// Static, so all instances share it; index 14 is "Farve", the row that the "g" handling in
        /// Grid1_CellValueChangedEvent and Grid1_OnMouseUp refers to.
        /// </summary>
        private static string[] rows = new string[] { "Tandstatus", "Concussion", "Subluxation", "Ekstrusion", "Lateral luxation", "Intrusion", "Exartikulation", "Kronefraktur", "Krone-rodfraktur", "Rodfraktur", "Roddannelse", "Perkussionsømhed", "Ankylosetone", "Løsning 1°-3°)", "Farve", "Sensibilitet" };
        /// <summary>
        /// Static so GetColumnIndex can search it without an instance; the last entry is an empty
        /// caption for the remarks column, index 32.
        /// </summary>
        private static string[] cols = new string[] { "8+", "7+", "6+", "5+", "4+", "3+", "2+", "1+", "+1", "+2", "+3", "+4", "+5", "+6", "+7", "+8", "8-", "7-", "6-", "5-", "4-", "3-", "2-", "1-", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "" };
        internal System.Windows.Forms.Panel Panel2;
        internal PrireRel.Controls.Label LabelDateHdr;
        internal PrireRel.Controls.GUIWatcher guiWatcher1;
        internal System.Windows.Forms.Label LabelDate;
        private IContainer components;

        #endregion

        #region User Interface Components Event Handling
        #endregion

        #region Helper Functions

        // Constructer Init code
        private System.Collections.Generic.Dictionary<int, LORVAFENTraumaGridRowRange> rowDefinitions;
                                      
        /// <summary>
        /// Holds the last value containing "g" that was entered in the "Farve" row, until
        /// Grid1_OnMouseUp sees exactly "g" and clears it.
        /// </summary>
        private string mouseUpText = "";
        public ctrlLORVAFENTraumaRecord()
        {
            InitializeComponent();
            Init();
        }

        #region Component Designer generated code
		#pragma warning disable
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.Grid1 = new PrireRel.Controls.Grid();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.Panel2 = new System.Windows.Forms.Panel();
            this.LabelDate = new System.Windows.Forms.Label();
            this.LabelDateHdr = new PrireRel.Controls.Label();
            this.guiWatcher1 = new PrireRel.Controls.GUIWatcher(this.components);
            this.Panel1.SuspendLayout();
            this.Panel2.SuspendLayout();
            this.SuspendLayout();
            // 
            // Grid1
            // 
            this.Grid1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Grid1.Location = new System.Drawing.Point(0, 19);
            this.Grid1.Name = "Grid1";
            this.guiWatcher1.SetNotifyOnChange(this.Grid1, true);
            this.Grid1.Size = new System.Drawing.Size(840, 241);
            this.Grid1.TabIndex = 0;
            this.Grid1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left;
            // 
            // Panel1
            // 
            this.Panel1.Controls.Add(this.Grid1);
            this.Panel1.Controls.Add(this.Panel2);
            this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Panel1.Location = new System.Drawing.Point(0, 0);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(840, 260);
            this.Panel1.TabIndex = 2;
            // 
            // Panel2
            // 
            this.Panel2.Controls.Add(this.LabelDate);
            this.Panel2.Controls.Add(this.LabelDateHdr);
            this.Panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.Panel2.Location = new System.Drawing.Point(0, 0);
            this.Panel2.Name = "Panel2";
            this.Panel2.Size = new System.Drawing.Size(840, 19);
            this.Panel2.TabIndex = 2;
            // 
            // LabelDate
            // 
            this.LabelDate.Location = new System.Drawing.Point(48, 2);
            this.LabelDate.Name = "LabelDate";
            this.LabelDate.Size = new System.Drawing.Size(144, 16);
            this.LabelDate.TabIndex = 5;
            // 
            // LabelDateHdr
            // 
            this.LabelDateHdr.BackColor = System.Drawing.Color.Transparent;
            this.LabelDateHdr.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelDateHdr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.LabelDateHdr.Location = new System.Drawing.Point(8, 2);
            this.LabelDateHdr.Name = "LabelDateHdr";
            this.LabelDateHdr.Size = new System.Drawing.Size(40, 16);
            this.LabelDateHdr.TabIndex = 2;
            this.LabelDateHdr.Text = "Dato:";
            // 
            // ctrlLORVAFENTraumaRecord
            // 
            this.Controls.Add(this.Panel1);
            this.Name = "ctrlLORVAFENTraumaRecord";
            this.Size = new System.Drawing.Size(840, 260);
            this.Panel1.ResumeLayout(false);
            this.Panel2.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#pragma warning restore
		#endregion

        /// <summary>
			/// Initializes the user control,
			/// Glue code that connects user interface
			/// with business model); event handlers also set up
			/// </summary>
			private void Init()
        {
            // Init Grid
            this.Grid1.InitGrid(cols, colWidths, rows);
            this.Grid1.Style = PrireRel.Controls.Grid.Styles.Krak;
            this.Grid1.FontGrid = new Font("Verdana", 7, FontStyle.Bold);

            // Keys 1 to 16 match rows[0] to rows[15] in order.
            rowDefinitions = new System.Collections.Generic.Dictionary<int, LORVAFENTraumaGridRowRange>();
            rowDefinitions.Add(1, new LORVAFENTraumaGridRowRange("TMTDIC001"));
            rowDefinitions.Add(2, new LORVAFENTraumaGridRowRange("TMTDIC002"));
            rowDefinitions.Add(3, new LORVAFENTraumaGridRowRange("TMTDIC003"));
            rowDefinitions.Add(4, new LORVAFENTraumaGridRowRange("TMTDIC004"));
            rowDefinitions.Add(5, new LORVAFENTraumaGridRowRange("TMTDIC005"));
            rowDefinitions.Add(6, new LORVAFENTraumaGridRowRange("TMTDIC006"));
            rowDefinitions.Add(7, new LORVAFENTraumaGridRowRange("TMTDIC007"));
            rowDefinitions.Add(8, new LORVAFENTraumaGridRowRange("TMTDIC008"));
            rowDefinitions.Add(9, new LORVAFENTraumaGridRowRange("TMTDIC009"));
            rowDefinitions.Add(10, new LORVAFENTraumaGridRowRange("TMTDIC010"));
            rowDefinitions.Add(11, new LORVAFENTraumaGridRowRange("TMTDIC011"));
            rowDefinitions.Add(12, new LORVAFENTraumaGridRowRange("TMTDIC012"));
            rowDefinitions.Add(13, new LORVAFENTraumaGridRowRange("TMTDIC013"));
            rowDefinitions.Add(14, new LORVAFENTraumaGridRowRange("TMTDIC014"));
            rowDefinitions.Add(15, new LORVAFENTraumaGridRowRange("TMTDIC015"));
            rowDefinitions.Add(16, new LORVAFENTraumaGridRowRange("TMTDIC016"));

            this.Grid1.CellValueChangedEvent += new EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellValueChangedEvent);
            // MouseUp is used to show the follow-up message for a lone "g" entered in the "Farve"
            // row.
            this.Grid1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Grid1_OnMouseUp);
            this.Grid1.CellFocusChangedEvent += new System.EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellFocusChangedEvent);
        }

        public delegate void GridCellDescriptionChangedEventHandler(object sender, DescriptionStringEventArgs e);
        public event GridCellDescriptionChangedEventHandler GridCellDescriptionChanged;
        /// <summary>
        /// Same 1-based indexing as in the other control, but only values that IsValidValueForTooth
        /// accepts for the focused tooth are listed.
        /// </summary>
        private void Grid1_CellFocusChangedEvent(object sender, PrireRel.Controls.GridCellEventArgs e)
        {
            if (e != null && e.Column != 0 && e.Row != 0)
            {
                string s = null;
                LORVAFENTraumaGridRowRange range = this.rowDefinitions[e.Row];
                foreach (LORVAFENTraumaGridRowInstance i in range.EventSpace)
                {
                    // For column 33 the tooth passed is cols[32], the empty caption, and the
                    // listed values are not used, because the remarks branch below is taken.
                    if (i.IsValidValueForTooth(cols[e.Column - 1])) s += "\n- '" + i.ValidValue + "'    " + i.ValueDescription;
                }

                string str;
                if (e.Column < 33)
                    str = "Beskrivelse af lovligt udfaldsrum for '" + range.RowName + "' på tand '" + cols[e.Column - 1] + "':" + s;
                else
                    str = "Bemærkning for '" + range.RowName + "': " + System.Environment.NewLine + Grid1.GetCell(e.Column - 1, e.Row - 1).Value;

                if (this.GridCellDescriptionChanged != null)
                    this.GridCellDescriptionChanged(this, new DescriptionStringEventArgs(str));

            }
        }

        /// <summary>
        /// The component designer uses this function to clean up 
        /// resources allocated
        /// </summary>
        /// <param name="disposing">True if disposing</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                // Detaches all three handlers attached in Init, including MouseUp.
                this.Grid1.CellValueChangedEvent -= new EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellValueChangedEvent);
                this.Grid1.MouseUp -= new System.Windows.Forms.MouseEventHandler(this.Grid1_OnMouseUp);
                this.Grid1.CellFocusChangedEvent -= new System.EventHandler<PrireRel.Controls.GridCellEventArgs>(Grid1_CellFocusChangedEvent);
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Checks if legal value in grid
        /// </summary>
        private void Grid1_CellValueChangedEvent(object sender, PrireRel.Controls.GridCellEventArgs e)
        {
            // check if cell is locked or is null or in last column (comments)
            // this control's grid has restrictions (no free text + limited string values)
            // so we check to see if the inputted value is agreed upon by the data specification
            if (!Grid1.GetCell(e.Column, e.Row).Locked && e.Column != cols.GetUpperBound(0))
            {
                // e.Row is 0-based here, so 14 is "Farve"; any value containing "g" is remembered
                // before the legality check, even if the check then rejects it.
                if(e.Row == 14 && e.Value.Contains("g"))
                {
                    this.mouseUpText = e.Value;
                }
                // checking for legality
                if (!this.rowDefinitions[e.Row + 1].IsValid(e.Value, cols[e.Column]))
                {
                    // Builds the list of values allowed for this tooth to add to the warning.
                    string legalValues = null;
                    foreach(PrireRel.CybeTor.Journal.BM.Trauma.LORVAFENTraumaGridRowInstance i in this.rowDefinitions[e.Row + 1].EventSpace)
                    {
                        if (i.IsValidValueForTooth(cols[e.Column])) legalValues += "\n'" + i.ValidValue + "', ";
                    }
                    // Cuts off the trailing separator; for allowed values "n" and "gu" the text
                    // "\n'n', \n'gu', " becomes "\n'n', \n'gu'". If no value is allowed,
                    // legalValues stays null and the warning ends after the colon.
                    if (legalValues != null) legalValues = legalValues.Substring(0, legalValues.LastIndexOf(", "));
                    MessageBox.Show("Den indtastede værdi '" + e.Value + "' i '" + rows[e.Row] + "' på tanden '" + cols[e.Column] + "' er ikke blandt de lovlige værdier: " + legalValues, "Ulovlig værdi", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    Grid1.GetCell(e.Column, e.Row).Value = "";
                    // Returns early so a refused value never triggers the status-row default
                    // below.
                    return;
                }
                // Row 0 is "Tandstatus"; an accepted value in any other row of a tooth sets that
                // tooth's status to "1" when it is still empty, and a status value already there
                // is kept.
                if (e.Row != 0)
                {
                    if (Grid1.GetCell(e.Column, 0).Value == null || Grid1.GetCell(e.Column, 0).Value == "")
                        Grid1.GetCell(e.Column, 0).Value = "1";
                }
            }
        }

        private void Grid1_OnMouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Only a value of exactly "g" triggers the message; a longer value such as "gu" stays
            // stored and shows nothing.
            if(this.mouseUpText == "g")
            {
                this.mouseUpText = "";
                MessageBox.Show("Den indtastede værdi 'g' er ikke blandt de lovelige værdier:\n ''.\n 'n',\n 'gu',\n 'gr',\n 'r'");
            }

        }

        /// <summary>
        /// Initialize for the creation of a new form
        /// </summary>
        public void ClearGrid()
        {
            this.Grid1.ClearValues();
        }

        /// <summary>
        /// Linear search of the shared cols array: "+1" gives 8, "8+" gives 0, an empty string
        /// gives 32 (the remarks column), and an unknown name or null gives -1.
        /// </summary>
        public static int GetColumnIndex(string ToothName)
        {
            for (int i = 0; i < cols.Length; i++)
            {
                if (ToothName == cols[i])
                {
                    return i;
                }
            }
            return -1;
        }
        #endregion
        #region internal casts definition
        #pragma warning disable
        /// <summary>
        /// Same layout as in the other control: 20 for each tooth column and 0 for the final
        /// remarks column.
        /// </summary>
        static private int[] colWidths = new int[] { 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 20, 0 };
		#pragma warning restore
		#endregion

    }
}
