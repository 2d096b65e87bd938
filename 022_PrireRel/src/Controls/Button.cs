using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Windows.Forms;


namespace PrireRel.Controls
{
    /// <summary>
    /// An owner-drawn button with clipped corners, painted in three states. It implements
    /// IButtonControl so a form can use it as its accept or cancel button.
    /// </summary>
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class Button : ButtonBase, IButtonControl
    {

        #region Colors

        // Needs to be overridden on derived buttons for different coloring schemes
        protected virtual Pen CreateFramePen()
        {
            // Each call returns a new Pen. OnPaint owns it and disposes it through using.
            return new Pen(Color.FromArgb(55, 188, 254));
        }

        protected virtual Font LORVAFENFont()
        {
            return new Font("Verdana", 8, FontStyle.Regular);
        }
        protected virtual Font TMTMOFont()
        {
            return new Font("Verdana", 8, FontStyle.Bold);
        }
        protected virtual Brush MOFontBrush()
        {
            // These brush factories return a new object on every call, and the caller disposes it.
            return new SolidBrush(LORVAFENFontMouseOverColor());
        }
        protected virtual Brush FontBrush()
        {
            return new SolidBrush(LORVAFENFontColor());
        }
        protected virtual Brush DisabledFontBrush()
        {
            return new SolidBrush(LORVAFENDisabledFontColor());
        }
        // BackGround Mouse Over
        protected virtual Color LORVAFENBckMouseOverColor()
        {
            return Color.White;
        }
        protected virtual Color LORVAFENBckColor()
        {
            return Color.FromArgb(231, 243, 255);
        }
        // Font Color
        protected virtual Color LORVAFENFontColor()
        {
            return Color.FromArgb(85, 85, 85);
        }
        protected virtual Color LORVAFENDisabledFontColor()
        {
            return Color.FromArgb(195, 195, 195);
        }
        protected virtual Color LORVAFENFontMouseOverColor()
        {
            return Color.FromArgb(243, 77, 0);
        }


        protected virtual Brush backgroundMouseOverBrush()
        {
            return new SolidBrush(LORVAFENBckMouseOverColor());
        }

        protected Point[] Points;
        protected Point[] FramePoints;

        /// <summary>
        /// Returns 21 points tracing the outline clockwise from (4,0), with the corners cut in
        /// 1-pixel steps. The last point repeats the first to close the shape. forFrame shrinks the
        /// box by one pixel so the drawn frame lies inside the region. For Width 80 and Height 20,
        /// the region edges are x=80 and y=20, and the frame edges are x=79 and y=19.
        /// </summary>
        public virtual Point[] getTMPoints(bool forFrame)
        {
            object width = 5;
            object height = 3;
            width = this.Width;
            height = this.Height;
            if (forFrame)
            {
                width = Convert.ToDouble(width) - 1;
                height = Convert.ToDouble(height) - 1;
            }
            Point[] rtnPoints = { new Point(4, 0), new Point(Convert.ToInt32(width) - 4, 0), new Point(Convert.ToInt32(width) - 3, 1), new Point(Convert.ToInt32(width) - 2, 1), new Point(Convert.ToInt32(width) - 1, 2), new Point(Convert.ToInt32(width) - 0, 3), new Point(Convert.ToInt32(width) - 0, Convert.ToInt32(height) - 3), new Point(Convert.ToInt32(width) - 1, Convert.ToInt32(height) - 2), new Point(Convert.ToInt32(width) - 2, Convert.ToInt32(height) - 1), new Point(Convert.ToInt32(width) - 3, Convert.ToInt32(height) - 1), new Point(Convert.ToInt32(width) - 4, Convert.ToInt32(height)), new Point(4, Convert.ToInt32(height)), new Point(3, Convert.ToInt32(height) - 1), new Point(2, Convert.ToInt32(height) - 1), new Point(1, Convert.ToInt32(height) - 2), new Point(0, Convert.ToInt32(height) - 3), new Point(0, 3), new Point(1, 2), new Point(2, 1), new Point(3, 1), new Point(4, 0) };
            return rtnPoints;
        }

        public virtual Point[] getPoints(bool ForFrame)
        {
            return getTMPoints(ForFrame);
        }
        #endregion

        #region Variables

        /// <summary>
        /// Rebuilt on every text change with HotkeyPrefix.Show, so an "&amp;" in Text is drawn as
        /// an underline under the next character.
        /// </summary>
        protected StringFormat sf;
        


        //The current button state.
        public enum States
        {
            Normal,
            MouseOver,
            Pushed
        }
        
        protected States state = States.Normal;
        protected bool MouseOver = false;
        protected bool MouseDwn = false;
        #endregion

        #region Constructor

        public Button()
		{
			this.SetStyle(ControlStyles.DoubleBuffer, true);
			//Double buffer the control.

			this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			//Handle the paint method ourselves.

			this.SetStyle(ControlStyles.UserPaint, true);
			//Handle the paint method ourselves.

			this.SetStyle(ControlStyles.SupportsTransparentBackColor, true);

			this.SetStyle(ControlStyles.StandardDoubleClick, false);
			//Respond to individual clicks only.

			this.SetStyle(ControlStyles.Selectable, true);
			//We want to get focus!

			this.Size = new Size(10, 20);
			//Set the default size for this control.  This has the side effect of 
			//  invoking our CreateRegion method so that we have a proper region for 
			//  ourselves even before our handle is created.

			this.ResizeRedraw = true;
			//Repaint when the control is resized.

			this.BackColor = LORVAFENBckColor();
		}

		//Handles all the drawing for a button.
		protected virtual void DrawShadow(Graphics g)
		{
			Point[] points = {
				new Point(4,1),
				new Point(this.Width-4,1)
			};

			g.DrawLines(new Pen(Color.FromArgb(154, 221, 225)), points);
		}

		protected override void OnPaint(PaintEventArgs pevent)
		{
			//Our graphics object.
			Graphics g = pevent.Graphics;

			//Handles the painting of button in various ways.

			//Perforrm the painting when the mouse isn't over the button, don't have the focus and 
			//  isn't being pressed.
			using (Font MOFont = TMTMOFont()) {
				using (Font VFont = LORVAFENFont()) {
					// In the Pushed state the text is measured with the bold font, because the
					// Pushed branch draws it bold. This keeps bold text centred.
					using (Font Vbtnfont = state == States.Pushed ? TMTMOFont() : LORVAFENFont()) {
						// Ampersands are removed before measuring, since with HotkeyPrefix.Show
						// they draw as an underline, not a glyph. "&Save" is measured as "Save".
						SizeF Tsize = g.MeasureString(Text.Replace("&", ""), Vbtnfont);
						float x = (this.Width - Tsize.Width) / 2;
                        float y = (this.Height - Tsize.Height) / 2;
						g.TextRenderingHint = TextRenderingHint.SingleBitPerPixelGridFit;
						// A disabled button takes this branch and gets the background colour with
						// grey text.
						if (state == States.Normal | !this.Enabled) {
							using (Brush mouseOverBGBrush = new SolidBrush(this.BackColor))
								g.FillRegion(mouseOverBGBrush, this.Region);
							DrawShadow(g);
							if (this.Enabled) {
								using (Brush myBrush = FontBrush()) {
									g.DrawString(this.Text, VFont, myBrush, x, y, sf);
								}
							} else {
								using (Brush disabledBrush = this.DisabledFontBrush()) {
									g.DrawString(this.Text, VFont, disabledBrush, x, y, sf);
								}
							}
						}
						if (state == States.MouseOver) {
							using (Brush mouseOverBGBrush = backgroundMouseOverBrush()) {
								g.FillRegion(mouseOverBGBrush, this.Region);
							}
							using (Brush mouseOverBrush = MOFontBrush()) {
								g.DrawString(this.Text, VFont, mouseOverBrush, x, y, sf);
							}
						}
						if (state == States.Pushed) {
							using (Brush mouseOverBGBrush = backgroundMouseOverBrush()) {
								g.FillRegion(mouseOverBGBrush, this.Region);
							}
							using (Brush mouseOverBrush = MOFontBrush()) {
								g.DrawString(this.Text, MOFont, mouseOverBrush, x, y, sf);
							}
						}
						// Painting is completed, now draw the frame.
						using (Pen RoundPen = CreateFramePen()) {
							// FramePoints comes from CreateRegion, so painting relies on a region
							// having been built. The constructor's Size assignment triggers
							// OnResize, which builds it. The frame is drawn after the fill so it
							// stays on top.
							g.DrawLines(RoundPen, this.FramePoints);
						}
						if (this.Focused) {
							ControlPaint.DrawFocusRectangle(g, new Rectangle(2, 2, this.Width - 4, this.Height - 4), Color.Black, Color.Black);
						}
					}
				}
			}

		}

		/// <summary>
		/// The Region clips the control to the cut-corner outline. FramePoints is set here as well
		/// because OnPaint draws it.
		/// </summary>
		protected virtual void CreateRegion()
		{
			GraphicsPath boundaryPath = new GraphicsPath();
			this.FramePoints = getPoints(true);
			boundaryPath.AddLines(getPoints(false));
			boundaryPath.CloseFigure();
			this.Region = new Region(boundaryPath);
		}

		//Updates the region when the parent for this control changes.
		protected override void OnParentChanged(EventArgs e)
		{
			if ((this.Parent == null)) {
				//No parent.
				return;
			}

			CreateRegion();
			base.OnParentChanged(e);
		}

		//Updates the string format when the text changes.
		protected override void OnTextChanged(EventArgs e)
		{
			if (sf != null) {
				sf.Dispose();
			}
			sf = new StringFormat();
			sf.HotkeyPrefix = HotkeyPrefix.Show;
			base.OnTextChanged(e);
		}

		/// <summary>
		/// The height is forced to 20 unless the dock decides it. Setting Height here raises
		/// OnResize again once when the requested height differs.
		/// </summary>
		protected override void OnResize(EventArgs e)
		{
			//We don't want the height to change.
			// Where the dock decides the height (Fill, Left, Right) Mono lays the parent out again
			// after each change, so the height is left to the dock there, or it would never settle.
			if (Dock != DockStyle.Fill && Dock != DockStyle.Left && Dock != DockStyle.Right)
				this.Height = 20;

			//Update our region because our size changed.
			CreateRegion();

			//Redraw ourselves. Without a handle there is nothing to redraw; Mono's Invalidate would
			//create the handle before the button has a parent, and a button hidden then (the quick
			//schema buttons) never shows when it is made visible.
			if (this.IsHandleCreated)
				this.Invalidate(this.Region);
		}

		//The mouse is entering our control, change our appearance.
		protected override void OnMouseEnter(EventArgs eventargs)
		{
			base.OnMouseEnter(eventargs);
			state = States.MouseOver;

			//Redraw ourselves.
			this.Invalidate(this.Region);
		}

		//The mouse is leaving our control, change our appearance.
		protected override void OnMouseLeave(EventArgs eventargs)
		{
			base.OnMouseLeave(eventargs);
			state = States.Normal;
			//Redraw ourselves.
			this.Invalidate(this.Region);
		}

		//Show a push effect when the mouse is pressed over our control.
		protected override void OnMouseDown(MouseEventArgs mevent)
		{
			if (!(mevent.Button == MouseButtons.Left))  {
				//Only interested in left mouse button.
				base.OnMouseDown(mevent);
                return;
			}

			if (!this.Enabled) {
				return;
			}

			state = States.Pushed;
			//Redraw ourselves.
			this.Invalidate(this.Region);
			base.OnMouseDown(mevent);
		}

		//The mouse was released.  Give some feedback.
		protected override void OnMouseUp(MouseEventArgs mevent)
		{
			if (!(mevent.Button == MouseButtons.Left))  {
				//Only interested in left mouse button.
				base.OnMouseUp(mevent);
                return;
			}

			//Unpush ourselves.
			if (state == States.Pushed) {
				state = States.MouseOver;
				this.Invalidate(this.Region);
			}
			base.OnMouseUp(mevent);
		}

		//Process a special key that should result in a mouse click on ourselves.
		protected override void OnKeyDown(KeyEventArgs ke)
		{
			if (!this.Enabled) {
				return;
			}

			//The key they pressed is our special key so show the pressed state.
			if (ke.KeyData == Keys.Return | ke.KeyData == Keys.Space) {
				state = States.Pushed;
				this.Invalidate(this.Region);
				// Return clicks at once on key down. Space only shows the pressed look here, and
				// OnKeyUp restores the normal state.
				if (ke.KeyData == Keys.Return)  {
					this.PerformClick();
				}
			}

			base.OnKeyDown(ke);
		}

		protected override void OnKeyUp(KeyEventArgs ke)
		{
			if (!this.Enabled) {
				return;
			}

			//The key they released is our special key so return to the normal state.
			if (ke.KeyData == Keys.Return | ke.KeyData == Keys.Space) {
				state = States.Normal;
				this.Invalidate(this.Region);
			}

			base.OnKeyUp(ke);
		}

		//A mnemonic is a way to give focus to the control and process it as if it were clicked.  
		//  For example:  If a button had "&Button" as its text then pressing Alt+B would give this
		//  control focus and then call this function to process our mnemonic.
		protected override bool ProcessMnemonic(char charCode)
		{
			if (!this.Enabled) {
				return false;
			}

			if (Control.IsMnemonic(charCode, base.Text)) {
				//This control's mnemonic was pressed, give it focus and show it as pressed.
				state = States.Pushed;
				this.Invalidate(this.Region);
				// Refresh paints synchronously so the pushed look is visible during the 50 ms
				// Sleep, which blocks the UI thread.
				this.Refresh();

				//Sleep a bit so that the user can see the pressed state before
				//  the action is taken place.
				System.Threading.Thread.Sleep(50);

				//Process our mouse click.
				this.PerformClick();

				//Restore ourself to the mouse over condition because the mouse is still over the button but 
				//  we don't know for sure in this case because our mnemonic was pressed.
				//  The click may have closed and disposed the window (the error window's OK); then there is
				//  nothing to redraw, and Mono's Invalidate would make a handle for the disposed button.
				state = States.Normal;
				if (this.IsHandleCreated)
					this.Invalidate(this.Region);
				return true;
			} else {
				return base.ProcessMnemonic(charCode);
			}
		}

		//By setting CanSelect = True internally and checking to see if we can process our mnemonics and 
		//  then calling base.PerformClick we can make mnemonics work.
		public void PerformClick()
		{
			// When CanSelect is false, for example because the control or a parent is disabled or
			// hidden, the click is dropped.
			if (this.CanSelect) {
				this.OnClick(System.EventArgs.Empty);
			}
		}

		//Default explicit interface implementation.  This allows code that executes against IButtonControl to work.
		void IButtonControl.PerformClick()
		{
			this.PerformClick();
		}

		//Show this control as the accept control on the parent form.  This is the same as
		//  the form's AcceptButton property except that we are setting it based on the control 
		//  state as opposed to setting the specific form's property.
		public void NotifyDefault(bool value)
		{
				base.IsDefault = value;
				this.Invalidate(this.Region);
		}

		//Default explicit interface implementation.  This allows code that executes against IButtonControl to work.
		void IButtonControl.NotifyDefault(bool value)
		{
			this.NotifyDefault(value);
		}
		#endregion

		#region DialogResult


	 protected  DialogResult vDialogResult;

		//Use our DialogResult.
		public virtual DialogResult DialogResult {
			get { return vDialogResult; }
			set { vDialogResult = value;}
		}

		//Default explicit interface implementation.  This allows code that executes against IButtonControl to work.
		DialogResult IButtonControl.DialogResult {
			get {
				return this.DialogResult;
			}
			set {
				this.DialogResult = value;
			}
		}
		#endregion

		#region Overrides

		protected override void OnClick(EventArgs e)
		{
			// A disabled button returns before base.OnClick, so Click handlers are not raised.
			if (!this.Enabled) {
				return;
			}

			//found the parent control that this control is on and set the form's DialogResult.
			if (DialogResult != DialogResult.None)  {
				Form f = this.FindForm();
				if (!(f == null))  {
				   f.DialogResult = vDialogResult;
				}
			}

			//we have hooked up our ourselves and don't want to interfere with the
			//  default implementation.
			base.OnClick(e);
		}
		#endregion
	}
}
