/*
 * A Button subclass that draws itself as one row of the left menu in place of the standard button
 * look. OnPaint chooses the background, text colour, font weight and arrow position from the
 * ItemType, the enumCommandState, Enabled, and the hover and pressed flags that the mouse
 * overrides set before invalidating. An item can stand alone and raise Click, or be bound to an
 * ICommand through CommandItem. A bound item copies the command's properties, subscribes to its
 * change events to keep them in sync, and passes clicks to the command.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace PrireRel.CybeTor.Controls.Menu
{
    /// <summary>
    /// Summary description for TSMenuItem.
    /// </summary>
    public class TSMenuItem : System.Windows.Forms.Button
    {
        /// <summary>
        /// Background colours for the three main sections; SetItemInfo assigns one as BackColor,
        /// and OnPaint falls back to BackColor when no state or mouse colour replaces it.
        /// </summary>
        private static Color CLR_TOP_MENU = Color.FromArgb(1, 65, 137);
        private static Color CLR_MIDDLE_MENU = Color.FromArgb(29, 95, 168);
        private static Color CLR_BOTTOM_MENU = Color.FromArgb(54, 118, 188);

        private static Color CLR_CRITICAL1_MENU = Color.FromArgb(230, 1, 1);
        private static Color CLR_CRITICAL2_MENU = Color.FromArgb(117, 0, 0);

        private static Color CLR_ALERT_MENU = Color.FromArgb(57, 190, 255);

        private static Color CLR_TOP_MENU_DISABLED_FONT = Color.FromArgb(98, 130, 166);
        private static Color CLR_MIDDLE_MENU_DISABLED_FONT = Color.FromArgb(121, 150, 180);
        private static Color CLR_BOTTOM_MENU_DISABLED_FONT = Color.FromArgb(131, 171, 214);

        private static Color CLR_TOP_MENU_MOUSE_OVER = Color.FromArgb(42, 110, 186);
        private static Color CLR_MIDDLE_MENU_MOUSE_OVER = Color.FromArgb(91, 149, 212);
        private static Color CLR_BOTTOM_MENU_MOUSE_OVER = Color.FromArgb(88, 145, 207);
        private static Color CLR_FOURTH_MENU_MOUSE_OVER = Color.FromArgb(181, 224, 245);

        private static Color CLR_TOP_MENU_MOUSE_DOWN = Color.FromArgb(147, 196, 252);

        private static Color CLR_FOURTH_MENU = Color.FromArgb(209, 240, 255);
        private static Color CLR_FOURTH_MENU_APPROVED = Color.FromArgb(0, 154, 25);
        private static Color CLR_FOURTH_MENU_NORMAL_FONT = Color.FromArgb(1, 65, 137);
        private static Color CLR_FOURTH_MENU_APPROVED_FONT = Color.FromArgb(255, 255, 255);
        private static Color CLR_FOURTH_MENU_DISABLED_FONT = Color.FromArgb(123, 146, 172);

        private PrireRel.CybeTor.Framework.ICommand _cmdCommandItem;
        private PrireRel.CybeTor.Framework.enumCommandState m_state;
        private ItemType m_type;
        /// <summary>
        /// Set and cleared by the mouse overrides and read by OnPaint, where the pressed colour
        /// takes priority over the hover colour.
        /// </summary>
        private bool _boolIsMouseOver;
        private bool _boolIsMouseDown;

        /// <summary>
        /// Created once in the constructor and kept, so the CommandItem setter detaches exactly the
        /// delegates it attached when the command is replaced.
        /// </summary>
        private EventHandler _ehEnabledHandler;
        private EventHandler _ehStateChangedEventHandler;
        private EventHandler _ehTabIndexChangedHandler;
        private EventHandler _ehTabStopChangedHandler;
        private EventHandler _ehTextChangedHandler;
        private EventHandler _ehVisibleChanged;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }
        #endregion

        /// <summary>
        /// Read and written only through MenuButtonHAlignment, which keeps it to one of the three
        /// Middle values.
        /// </summary>
        private System.Drawing.ContentAlignment _calButtonAlignment = System.Drawing.ContentAlignment.MiddleRight;
        
        public TSMenuItem()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();

            this.ForeColor = Color.White;
            // OnPaint places the arrow between x=117 and x=125, so the drawing assumes about this
            // 128-pixel width.
            this.ClientSize = new Size(128, 18);
            this.Font = new Font("Verdana", 7.2F, FontStyle.Bold);
            
            // Every other constructor chains here, so an item starts as TopMenu and Normal unless
            // it passes its own type.
            SetItemInfo(ItemType.TopMenu, PrireRel.CybeTor.Framework.enumCommandState.Normal);

            // The handlers must exist before any CommandItem is assigned; the ICommand constructor
            // runs this one first, so its setter subscribes real delegates.
            this._ehEnabledHandler = new EventHandler(this.EnabledChanged_Handler);
            this._ehTabIndexChangedHandler = new EventHandler(this._cmdCommandItem_TabIndexChanged);
            this._ehTabStopChangedHandler = new EventHandler(this._cmdCommandItem_TabStopChanged);
            this._ehTextChangedHandler = new EventHandler(this._cmdCommandItem_TextChanged);
            this._ehVisibleChanged = new EventHandler(this._cmdCommandItem_VisibleChanged);

            this._ehStateChangedEventHandler = new System.EventHandler(this._cmdCommandItem_StateChanged);
        }

        #region Constructors
        public TSMenuItem(PrireRel.CybeTor.Framework.ICommand cmd):this()
        {
            // cmd must not be null, since its Text is read on the next line; the setter already
            // copies Text, so the assignment below repeats it.
            this.CommandItem  = cmd ;
			string szDispString = this.CommandItem.Text;
			this.Text = szDispString;
        }

        public TSMenuItem(string text, EventHandler eh, PrireRel.CybeTor.Framework.enumCommandState state):this()
        {
            CommandItem = null;
            this.Text = text;
            // The State setter changes only the state, so this overload keeps the TopMenu type and
            // colour from the default constructor.
            this.State = state;
            this.Click += eh;
        }
        public TSMenuItem(string text, EventHandler eh, PrireRel.CybeTor.Framework.enumCommandState state, ItemType type) : this()
        {
            CommandItem = null;
            this.Text = text;
            SetItemInfo(type, state);
            this.Click += eh;
        }
        public TSMenuItem(string text, EventHandler eh, PrireRel.CybeTor.Framework.enumCommandState state, ItemType type, string name) : this()
        {
            CommandItem = null;
            this.Text = text;
            SetItemInfo(type, state);
            this.Click += eh;
            this.Name = name;
        }
        public TSMenuItem(string text, PrireRel.CybeTor.Framework.enumCommandState state, ItemType type) : this()
        {
            CommandItem = null;
            this.Text = text;
            SetItemInfo(type, state);
        }
        public TSMenuItem(string text, EventHandler eh, PrireRel.CybeTor.Framework.enumCommandState state, string name) : this()
        {
            CommandItem = null;
            this.Text = text;
            this.State = state;
            this.Click += eh;
            this.Name = name;
        }
        #endregion


        protected override void OnPaint(PaintEventArgs e)
        {
            // Arrow triangle for ordinary rows; ptLeft is the same shape shifted 4 pixels right
            // and is used for Approved and Critical rows.
            Point[] pt = {
							 new Point(117, 5),
							 new Point(117, 13),
							 new Point(121, 9)
						 };

            Point[] ptLeft = {
							 new Point(121, 5),
							 new Point(121, 13),
							 new Point(125, 9)
						 };
            Point[] activePt = new Point[3];

            System.Drawing.StringFormat sf = new StringFormat();
            float fItemLeft = 5;
            string szText = this.Text;
            Font fnt = this.Font;

            // Start from BackColor with white text; the branches below replace these brushes as
            // the type and state require.
            Brush brBck = new SolidBrush(this.BackColor);
            Brush brFont = new SolidBrush(Color.White);

            activePt = pt;

            if (m_type == ItemType.TopMenu ||
                m_type == ItemType.MidMenu ||
                m_type == ItemType.BottomMenu)
            {
                activePt = pt;

                // State takes precedence over the mouse: an Approved, Critical or Alert row shows
                // no hover or pressed colour.
                if (this.m_state == PrireRel.CybeTor.Framework.enumCommandState.Approved)
                {
                    fnt = new Font(this.Font, FontStyle.Regular);
                    activePt = ptLeft;
                    brBck = new SolidBrush(CLR_FOURTH_MENU_APPROVED);
                    brFont = new SolidBrush(CLR_FOURTH_MENU_APPROVED_FONT);

                    // A disabled Approved row keeps its green background and changes only to the
                    // dimmed text colour.
                    if (!this.Enabled)
                    {
                        brFont.Dispose();
                        brFont = new SolidBrush(CLR_FOURTH_MENU_DISABLED_FONT);
                    }
                }
                else if (this.m_state == PrireRel.CybeTor.Framework.enumCommandState.Critical)
                {
                    brBck = new LinearGradientBrush(this.ClientRectangle, CLR_CRITICAL1_MENU, CLR_CRITICAL2_MENU, LinearGradientMode.Vertical);
                    activePt = ptLeft;
                    fItemLeft = 5;

                    // Critical rows are drawn right to left, far-aligned and upper-cased on a red
                    // vertical gradient. The ampersand path below uses its own format, so this
                    // layout applies only to text without '&'.
                    sf.FormatFlags = StringFormatFlags.DirectionRightToLeft;
                    sf.Alignment = StringAlignment.Far;
                    szText = szText.ToUpper();
                }
                else if (this.m_state == PrireRel.CybeTor.Framework.enumCommandState.Alert)
                {
                    fnt = new Font(this.Font, FontStyle.Bold);

                    activePt = pt;
                    brBck = new SolidBrush(CLR_ALERT_MENU);
                    brFont = new SolidBrush(CLR_FOURTH_MENU_APPROVED_FONT);
                }
                else if (this._boolIsMouseDown)
                {
                    // The pressed colour is the same for all three sections; the hover colours
                    // below differ per section.
                    brBck = new SolidBrush(CLR_TOP_MENU_MOUSE_DOWN);
                }
                else if (this._boolIsMouseOver)
                {
                    switch (m_type)
                    {
                        case ItemType.TopMenu:
                            brBck = new SolidBrush(CLR_TOP_MENU_MOUSE_OVER);
                            break;
                        case ItemType.MidMenu:
                            brBck = new SolidBrush(CLR_MIDDLE_MENU_MOUSE_OVER);
                            break;
                        case ItemType.BottomMenu:
                            brBck = new SolidBrush(CLR_BOTTOM_MENU_MOUSE_OVER);
                            break;
                    }
                }

                // Disabled rows in any state except Approved, including Critical and Alert, get
                // their section's dimmed text colour.
                if (!this.Enabled && this.m_state != PrireRel.CybeTor.Framework.enumCommandState.Approved)
                {
                    switch (m_type)
                    {
                        case ItemType.TopMenu:
                            brFont = new SolidBrush(CLR_TOP_MENU_DISABLED_FONT);
                            break;
                        case ItemType.MidMenu:
                            brFont = new SolidBrush(CLR_MIDDLE_MENU_DISABLED_FONT);
                            break;
                        case ItemType.BottomMenu:
                            brFont = new SolidBrush(CLR_BOTTOM_MENU_DISABLED_FONT);
                            break;
                    }
                }

            }
            else if (this.m_type == ItemType.FourthMenuType)
            {
                // The fourth section always uses a regular-weight font and has no pressed colour;
                // only hover changes its background.
                fnt = new Font(this.Font, FontStyle.Regular);
                if (this.m_state == PrireRel.CybeTor.Framework.enumCommandState.Approved)
                {
                    activePt = ptLeft;
                    brBck = new SolidBrush(CLR_FOURTH_MENU_APPROVED);

                    brFont = new SolidBrush(CLR_FOURTH_MENU_APPROVED_FONT);
                }
                else
                {
                    if (_boolIsMouseOver)
                    {
                        brBck = new SolidBrush(CLR_FOURTH_MENU_MOUSE_OVER);
                    }
                    else
                    {
                        brBck = new SolidBrush(CLR_FOURTH_MENU);
                    }
                    brFont = new SolidBrush(CLR_FOURTH_MENU_NORMAL_FONT);
                    activePt = pt;
                }
                // Disabled replaces the text colour in every fourth-section state, Approved
                // included.
                if (!this.Enabled)
                {
                    brFont.Dispose();
                    brFont = new SolidBrush(CLR_FOURTH_MENU_DISABLED_FONT);
                }
            }

            e.Graphics.FillRectangle(brBck, this.ClientRectangle);
            // Only the first '&' marks the underlined character. All ampersands are removed, and
            // the index from the original text then points at the character that followed it:
            // 'Save &As' gives index 5 and the stripped text 'Save As', whose character at index 5
            // is 'A'.
            int iAmperIndex = szText.IndexOf('&');
            
            if (iAmperIndex >= 0)
            {
                szText = szText.Replace("&", "");

                //Measuring the button text
                StringFormat sfMeasureText = StringFormat.GenericTypographic;
                sfMeasureText.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces |
                                                StringFormatFlags.NoWrap | StringFormatFlags.NoClip;
                sfMeasureText.Trimming = StringTrimming.None;

                int iTextSize = szText.Length;
                // GDI+ allows at most 32 measurable character ranges, so only the range of the
                // marked character is passed to MeasureCharacterRanges.
                CharacterRange[] charRanges = new CharacterRange[iTextSize];
                for (int i = 0; i < iTextSize; i++)
                {
                    charRanges[i] = new CharacterRange(i, 1);
                }
                sfMeasureText.SetMeasurableCharacterRanges(new CharacterRange[] { charRanges[iAmperIndex] });

                // The character is measured in a box starting at fItemLeft, the same x the text is
                // drawn at, so rect.X lines up with the drawn character.
                RectangleF sfLayout = new RectangleF(fItemLeft, 0, Width - fItemLeft, Height);

                Region[] measureRegions = e.Graphics.MeasureCharacterRanges(szText, fnt, sfLayout, sfMeasureText);

                e.Graphics.DrawString(szText, fnt, brFont, fItemLeft, 2, sfMeasureText);

                // Bounds of the single measured range; the code paints over that character with
                // the background, then redraws it bold and underlined at the same x.
                RectangleF rect = measureRegions[0].GetBounds(e.Graphics);

                //Painting the selection rectangle (Invert selection)
                e.Graphics.FillRectangle(brBck, rect);

                //Painting the amper character as underlined
                string szAmperStr = szText.Substring(iAmperIndex, 1);
                Font boldFont = new Font(this.Font, FontStyle.Bold | FontStyle.Underline);
                
                if (szAmperStr != "")
                {
                    e.Graphics.DrawString(szAmperStr, boldFont, brFont, rect.X, 2, sfMeasureText);
                }
                boldFont.Dispose();
            }
            else
            {

                // Text without '&' uses sf, which keeps its default settings except on Critical
                // rows.
                e.Graphics.DrawString(szText, fnt, brFont, fItemLeft, 2, sf);
            }


            // The arrow is filled with the text brush, so it takes the same enabled, disabled or
            // state colour as the label.
            e.Graphics.FillPolygon(brFont, activePt);
            brFont.Dispose();

            brBck.Dispose();
        }

        //Protected methods
        protected override void OnClick(EventArgs e)
        {
            // A bound command receives the click through PerformClick and base.OnClick is skipped.
            // Click handlers, including those passed to the constructors, therefore run only for
            // items without a command.
            if (this.CommandItem != null)
				this.CommandItem.PerformClick();
			else
				base.OnClick(e);
		}

        protected override void OnMouseEnter(EventArgs eventargs)
        {
            // Each mouse override updates its flag and invalidates, so the next paint uses the
            // matching colour, then lets the base event run.
            this._boolIsMouseOver = true;
            this.Invalidate();
            base.OnMouseEnter(eventargs);
        }

        protected override void OnMouseLeave(EventArgs eventargs)
        {
            this._boolIsMouseOver = false;
            this.Invalidate();
            base.OnMouseLeave(eventargs);
        }

        protected override void OnMouseUp(MouseEventArgs mevent)
        {
            // Releasing the button clears the pressed look; leaving the control clears only the
            // hover flag.
            this._boolIsMouseDown = false;
            this.Invalidate();
            base.OnMouseUp(mevent);
        }

        protected override void OnMouseDown(MouseEventArgs mevent)
        {
            this._boolIsMouseDown = true;
            this.Invalidate();
            base.OnMouseDown(mevent);
        }

        public void SetItemInfo(ItemType t,
            PrireRel.CybeTor.Framework.enumCommandState state)
        {
            // Sets both fields directly and calls no Invalidate itself, unlike the State setter. A
            // type outside the four cases keeps the current BackColor.
            m_type = t;
            m_state = state;
            switch (m_type)
            {
                case ItemType.TopMenu:
                    this.BackColor = CLR_TOP_MENU;
                    break;
                case ItemType.MidMenu:
                    this.BackColor = CLR_MIDDLE_MENU;
                    break;
                case ItemType.BottomMenu:
                    this.BackColor = CLR_BOTTOM_MENU;
                    break;
                case ItemType.FourthMenuType:
                    this.BackColor = CLR_FOURTH_MENU;
                    break;
            }
        }

        public PrireRel.CybeTor.Framework.enumCommandState State
        {
            get { return m_state; }
            set
            {
                // Invalidate makes OnPaint pick up the new state's colours; unlike SetItemInfo,
                // this leaves BackColor untouched.
                m_state = value;
                this.Invalidate();
            }
        }

        public ItemType MenuType
        {
            get { return m_type; }
            set
            {
                // Going through SetItemInfo keeps BackColor matched to the type. LeftMenu places
                // an item by its type only when adding it, so a later change does not move the
                // item to another section.
                m_type = value;
                SetItemInfo(m_type, m_state);
            }
        }

        public ContentAlignment MenuButtonHAlignment
        {
            get { return this._calButtonAlignment; }
            set
            {
                // Only the horizontal part is kept: BottomLeft, TopLeft and MiddleLeft all store
                // MiddleLeft. A value outside these nine leaves the field unchanged.
                switch (value)
                {
                    case System.Drawing.ContentAlignment.BottomCenter:
                    case System.Drawing.ContentAlignment.MiddleCenter:
                    case System.Drawing.ContentAlignment.TopCenter:
                        this._calButtonAlignment = System.Drawing.ContentAlignment.MiddleCenter;
                        break;

                    case System.Drawing.ContentAlignment.BottomLeft:
                    case System.Drawing.ContentAlignment.MiddleLeft:
                    case System.Drawing.ContentAlignment.TopLeft:
                        this._calButtonAlignment = System.Drawing.ContentAlignment.MiddleLeft;
                        break;

                    case System.Drawing.ContentAlignment.BottomRight:
                    case System.Drawing.ContentAlignment.MiddleRight:
                    case System.Drawing.ContentAlignment.TopRight:
                        this._calButtonAlignment = System.Drawing.ContentAlignment.MiddleRight;
                        break;
                        
                }
            }
        }
        public PrireRel.CybeTor.Framework.ICommand CommandItem
        {
            get { return this._cmdCommandItem; }
            set
            {
                // Detaching first stops a replaced command from updating this item; assigning null
                // only detaches and leaves the copied values in place.
                if (this._cmdCommandItem != null)
                {
                    this._cmdCommandItem.EnabledChanged -= this._ehEnabledHandler;
                    this._cmdCommandItem.TabIndexChanged -= this._ehTabIndexChangedHandler;
                    this._cmdCommandItem.TabStopChanged -= this._ehTabStopChangedHandler;
                    this._cmdCommandItem.TextChanged -= this._ehTextChangedHandler;
                    this._cmdCommandItem.VisibleChanged -= this._ehVisibleChanged;
                    this._cmdCommandItem.StateChanged -= this._ehStateChangedEventHandler;
                }

                this._cmdCommandItem = value;

                if (this._cmdCommandItem != null)
                {
                    // Copies the command's current values once, and the handlers attached below
                    // keep them in sync. Name is copied too, and it is the value LeftMenu's name
                    // lookup matches.
                    this.SuspendLayout();
                    this.Enabled = this._cmdCommandItem.Enabled;
                    this.TabIndex = this._cmdCommandItem.TabIndex;
                    this.TabStop = this._cmdCommandItem.TabStop;
                    this.CausesValidation = _cmdCommandItem.CausesValidation;
                    this.Visible = _cmdCommandItem.Visible;
                    this.Text = _cmdCommandItem.Text;
                    this.Name = _cmdCommandItem.Name;
                    this.State = _cmdCommandItem.CommandState;

                    //events
                    this._cmdCommandItem.EnabledChanged += this._ehEnabledHandler;
                    this._cmdCommandItem.TabIndexChanged += this._ehTabIndexChangedHandler;
                    this._cmdCommandItem.TabStopChanged += this._ehTabStopChangedHandler;
                    this._cmdCommandItem.TextChanged += this._ehTextChangedHandler;
                    this._cmdCommandItem.VisibleChanged += this._ehVisibleChanged;
                    this._cmdCommandItem.StateChanged += this._ehStateChangedEventHandler;
                    this.ResumeLayout();
                }
            }
        }
        private void EnabledChanged_Handler(object sender, System.EventArgs args)
        {
            // Each handler reads the value back from CommandItem, not from sender; handlers are
            // attached only while a command is set, so CommandItem is not null here.
            this.Enabled = this.CommandItem.Enabled;
        }
        private void _cmdCommandItem_TabIndexChanged(object sender, System.EventArgs e)
        {
            this.TabIndex = this.CommandItem.TabIndex;
        }

        private void _cmdCommandItem_TabStopChanged(object sender, System.EventArgs e)
        {
            this.TabStop = this.CommandItem.TabStop;
        }

        private void _cmdCommandItem_TextChanged(object sender, System.EventArgs e)
        {
            this.Text = this.CommandItem.Text;
        }

        private void _cmdCommandItem_VisibleChanged(object sender, System.EventArgs e)
        {
            this.Visible = this.CommandItem.Visible;
        }

        private void _cmdCommandItem_StateChanged(object sender, System.EventArgs e)
        {
            // Goes through the State setter so the item repaints in the new state.
            this.State = this.CommandItem.CommandState;
        }
    }
}
