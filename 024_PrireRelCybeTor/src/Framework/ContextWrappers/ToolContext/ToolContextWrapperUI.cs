using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.Framework.ContextWrappers.ToolContext
{
	public class ToolContextWrapperUI : ContextWrapperWindowBase
	{
		private PrireRel.Controls.Panel headerPanel;
		private PrireRel.Controls.Panel buttonsPanel;
		private PrireRel.Controls.Panel viewPortPanel;
		private TSMenuItemButton _tsmibAccept;
		private TSMenuItemButton _tsmibCancel;
		private TSMenuItemButton _tsmibApply;
		private ICommand _cmdAccept;
		private ICommand _cmdCancel;
		private ICommand _cmdApply;
		private ArrayList _arrButtons;
		private const int CONST_BUTTON_GAP = 8;
		private const int CONST_BUTTON_WIDTH = 72;
		private const int CONST_BUTTON_PANEL_ISOLATION_GAP = 24;
		private int _intLastButtonLeft;
		private int _intButtonCount;
		private int _intRightButtonPanelWidth;
		private int _intLeftButtonPanelWidth;
		private int _intCenterButtonsPanelWidth;
		/// <summary>
		/// Event handler for the form accepted event.
		/// </summary>
		public event EventHandler FormAccepted;
		/// <summary>
		/// Event handler for the form cancelled event.
		/// </summary>
		public event EventHandler FormCanceled;
		private System.Resources.ResourceManager local_rm;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		private PrireRel.Controls.Panel panelRightAlignedButtons;
		private PrireRel.Controls.Panel panelMiddleAlignedButtons;
		private PrireRel.Controls.Panel panelLeftAlignedButtons;
		
		private bool _boolShowButtons;

		/// <summary>
		/// Constructor.
		/// </summary>
		public ToolContextWrapperUI()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			this.local_rm = new System.Resources.ResourceManager(typeof(ToolContextWrapperUI));

			this._arrButtons = new ArrayList();
			// The starting left position is the buttons panel width as laid out by the designer,
			// before any resize.
			_intLastButtonLeft = this.buttonsPanel.ClientRectangle.Width;
			_intButtonCount = 0;

			this.StartPosition = FormStartPosition.CenterParent;
			this.MaximizeBox = true;
			this.MinimizeBox = true;
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ToolContextWrapperUI));
			this.headerPanel = new PrireRel.Controls.Panel();
			this.buttonsPanel = new PrireRel.Controls.Panel();
			this.panelLeftAlignedButtons = new PrireRel.Controls.Panel();
			this.panelRightAlignedButtons = new PrireRel.Controls.Panel();
			this.panelMiddleAlignedButtons = new PrireRel.Controls.Panel();
			this.viewPortPanel = new PrireRel.Controls.Panel();
			this.buttonsPanel.SuspendLayout();
			this.SuspendLayout();
			// 
			// headerPanel
			// 
			resources.ApplyResources(this.headerPanel, "headerPanel");
			this.headerPanel.Name = "headerPanel";
			// 
			// buttonsPanel
			// 
			resources.ApplyResources(this.buttonsPanel, "buttonsPanel");
			this.buttonsPanel.BackColor = System.Drawing.Color.White;
			this.buttonsPanel.Controls.Add(this.panelLeftAlignedButtons);
			this.buttonsPanel.Controls.Add(this.panelRightAlignedButtons);
			this.buttonsPanel.Controls.Add(this.panelMiddleAlignedButtons);
			this.buttonsPanel.Name = "buttonsPanel";
			// 
			// panelLeftAlignedButtons
			// 
			resources.ApplyResources(this.panelLeftAlignedButtons, "panelLeftAlignedButtons");
			this.panelLeftAlignedButtons.BackColor = System.Drawing.Color.White;
			this.panelLeftAlignedButtons.Name = "panelLeftAlignedButtons";
			// 
			// panelRightAlignedButtons
			// 
			resources.ApplyResources(this.panelRightAlignedButtons, "panelRightAlignedButtons");
			this.panelRightAlignedButtons.BackColor = System.Drawing.Color.White;
			this.panelRightAlignedButtons.Name = "panelRightAlignedButtons";
			// 
			// panelMiddleAlignedButtons
			// 
			resources.ApplyResources(this.panelMiddleAlignedButtons, "panelMiddleAlignedButtons");
			this.panelMiddleAlignedButtons.BackColor = System.Drawing.Color.White;
			this.panelMiddleAlignedButtons.Name = "panelMiddleAlignedButtons";
			// 
			// viewPortPanel
			// 
			resources.ApplyResources(this.viewPortPanel, "viewPortPanel");
			this.viewPortPanel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.viewPortPanel.Name = "viewPortPanel";
			// 
			// ToolContextWrapperUI
			// 
			resources.ApplyResources(this, "$this");
			this.Controls.Add(this.viewPortPanel);
			this.Controls.Add(this.buttonsPanel);
			this.Controls.Add(this.headerPanel);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "ToolContextWrapperUI";
			this.buttonsPanel.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Allows to display client UIP's MainControl within a viewport.
		/// </summary>
		/// <param name="ctrl">The client UIP's MainControl</param>
		public void DisplayInViewPort(UserControl ctrl)
		{
			// Any control already in the viewport is removed first, so only one client control is
			// ever shown.
			viewPortPanel.Controls.Clear();
			viewPortPanel.Controls.Add(ctrl);

			ctrl.Focus();
		}

		/// <summary>
		/// Allows to set the size of this form based on its client's UntControl and all present buttons.
		/// </summary>
		/// <param name="ctrl">Client UIP's UserControl.</param>
		public void SetFormSize(UserControl ctrl)
		{
			System.Drawing.Size _size = new Size();
			// The extra 10 pixels is the border allowance used by every size calculation in this
			// class.
			int _intCtrlWidth = ctrl.Width+10;
			// One gap before each button and one after the last. Example: 3 buttons need 3*72 +
			// 4*8 = 248 pixels.
			_intButtonCount = this._arrButtons.Count + (this._tsmibAccept != null ? 1 : 0) + (this._tsmibCancel != null ? 1 : 0) + (this._tsmibApply != null ? 1 : 0);
			int _intButtonsRequiredWidth = (CONST_BUTTON_WIDTH * _intButtonCount) + (CONST_BUTTON_GAP *(_intButtonCount+1));

			//Calculate the Width
			_size.Width = (_intButtonsRequiredWidth > _intCtrlWidth) ? (_intButtonsRequiredWidth):(_intCtrlWidth);

			//Calculate the Height
			int _intClientHeight = ctrl.Size.Height + this.headerPanel.Height;
			if (this.ShowButtonsPanel == true) 
			{
				_intClientHeight += this.buttonsPanel.Height;
			}
			_size.Height = _intClientHeight;

			this.ClientSize = _size;
		}

		/// <summary>
		/// Allows to set the size of this form based on a default, minimum and maximum size.
		/// </summary>
		/// <param name="def">The default size of this form.</param>
		/// <param name="min">The minimum size of this form.</param>
		/// <param name="max">The maximum size of this form.</param>
		public void SetFormSize(Size def, Size min, Size max)
		{
			this.SuspendLayout();

			Size _size;
			int _intCalcWidth;
			int _intCalcHeight;

			//Min and Max are equal or not specified
			if (min.Equals(max))
			{
				// Both branches set Sizable, so equal sizes do not give a fixed border here; when
				// min equals max, only the default size below is applied.
				this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable; 
			}
				//Min and Max are not equal
			else
			{
				this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable; 

				//make form as large as the clients min plus wrapper boarders
				if (min.IsEmpty == false)
				{
					_size = new Size();
					_intCalcWidth = min.Width + 10;
					_size.Width = _intCalcWidth;
					_intCalcHeight = min.Height+ this.headerPanel.Height;
					if (this.ShowButtonsPanel == true) 
					{
						_intCalcHeight += this.buttonsPanel.Height;
					}
					_size.Height = _intCalcHeight;
					this.ClientSize = _size;
					// MinimumSize and MaximumSize take the outer window Size just produced by the
					// ClientSize assignment above, so borders and caption count toward the limits.
					this.MinimumSize = Size;
				}

				//make form as large as the clients max plus wrapper boarders
				if (max.IsEmpty == false)
				{
					_size = new Size();
					_intCalcWidth = max.Width + 10;
					_size.Width = _intCalcWidth;
					_intCalcHeight = max.Height+ this.headerPanel.Height;
					if (this.ShowButtonsPanel == true) 
					{
						_intCalcHeight += this.buttonsPanel.Height;
					}
					_size.Height = _intCalcHeight;
					this.ClientSize = _size;
					this.MaximumSize = Size;
				}
			}

			//make form as large as the clients default plus wrapper boarders
			_size = new Size();
			_intCalcWidth = def.Width + 10;
			//Make sure right panel has right width.
			this.panelRightAlignedButtons.ClientSize = new Size(_intRightButtonPanelWidth, this.panelRightAlignedButtons.ClientSize.Height);
			this.panelLeftAlignedButtons.ClientSize = new Size(_intLeftButtonPanelWidth, this.panelLeftAlignedButtons.ClientSize.Height);

			int _intButtonPanelWidth = _intCenterButtonsPanelWidth + _intLeftButtonPanelWidth + _intRightButtonPanelWidth;
			
			// The width is whichever is larger, the button row or the client plus border. Example:
			// left 112 and right 192 with no centre buttons give 304, which beats a 250 client
			// plus 10.
			_size.Width = (_intButtonPanelWidth > _intCalcWidth) ? (_intButtonPanelWidth) : (_intCalcWidth);
			_intCalcHeight = def.Height+ this.headerPanel.Height;
			if (this.ShowButtonsPanel == true) 
			{
				// Height is the default client height plus the header, plus the buttons panel only
				// while ShowButtonsPanel is true.
				_intCalcHeight += this.buttonsPanel.Height;
			}
			_size.Height = _intCalcHeight;
			this.ClientSize = _size;
			
			this.ResumeLayout();
		}
		/// <summary>
		/// Sorts menu items according to HAlignment property and then assigns DockStyle.
		/// </summary>
		public void DisplayButtons()
		{
			ArrayList _arrLeft, _arrMiddle, _arrRight;
			_arrMiddle = new ArrayList();
			_arrLeft = new ArrayList();
			_arrRight = new ArrayList();
			// Cancel is sorted before Accept and Apply, so among right-aligned buttons it is
			// placed furthest right, with later buttons stacking to its left.
			if (this._tsmibCancel != null)
			{
				if (this._tsmibCancel.Visible==true)
				{
					//Set as top form button
					this.CancelButton = _tsmibCancel;
					this.SortButtonLocation(this._tsmibCancel, _arrLeft, _arrMiddle, _arrRight);

				}
			}

			if(this._tsmibAccept!=null)
			{
				if (this._tsmibAccept.Visible==true)
				{
					//Set as top form button
					this.AcceptButton = _tsmibAccept;
					this.SortButtonLocation(this._tsmibAccept, _arrLeft, _arrMiddle, _arrRight);
				}
			}
			if(this._tsmibApply!=null)
			{
				if (this._tsmibApply.Visible==true)
				{
					this.SortButtonLocation(this._tsmibApply, _arrLeft, _arrMiddle, _arrRight );
				}
			}
			// Dynamic buttons come after the standard ones and follow the order in which they were
			// added. A button whose HAlignment is not MiddleLeft, MiddleCenter or MiddleRight is
			// never shown.
			foreach(object tmibtn in this._arrButtons)
			{
				this.SortButtonLocation((TSMenuItemButton)tmibtn, _arrLeft, _arrMiddle, _arrRight);
			}

			// Only three layouts are handled. When any middle button exists, or when nothing is
			// visible, the panels keep their designer docking and visibility.
			if (_arrMiddle.Count == 0 && _arrLeft.Count == 0 && _arrRight.Count > 0)
			{
				this.panelMiddleAlignedButtons.Visible = false;
				this.panelLeftAlignedButtons.Visible = false;

				this.panelRightAlignedButtons.Visible = true;
				this.panelRightAlignedButtons.BringToFront();
				this.panelRightAlignedButtons.Dock = DockStyle.Fill;
			}
			else if (_arrMiddle.Count == 0 && _arrLeft.Count > 0 && _arrRight.Count > 0)
			{
				this.panelMiddleAlignedButtons.Visible = false;
				this.panelLeftAlignedButtons.Visible = true;
				this.panelRightAlignedButtons.Visible = true;
				this.panelRightAlignedButtons.BringToFront();

				// With buttons on both sides, each side gets 24 extra pixels so the two groups
				// stay visibly apart when the width is worked out.
				_intLeftButtonPanelWidth += CONST_BUTTON_PANEL_ISOLATION_GAP;
				_intRightButtonPanelWidth += CONST_BUTTON_PANEL_ISOLATION_GAP;

				this.panelRightAlignedButtons.Dock = DockStyle.Right;
				this.panelLeftAlignedButtons.BringToFront();
				this.panelLeftAlignedButtons.Dock = DockStyle.Fill;
			}
			else if (_arrMiddle.Count == 0 && _arrLeft.Count > 0 && _arrRight.Count == 0)
			{
				this.panelMiddleAlignedButtons.Visible = false;
				this.panelLeftAlignedButtons.Visible = true;
				this.panelRightAlignedButtons.Visible = false;
				this.panelLeftAlignedButtons.BringToFront();
				this.panelLeftAlignedButtons.Dock = DockStyle.Fill;
			}

			// Width totals are only ever added to, so a second call to DisplayButtons adds them
			// again and places the same buttons twice.
			this.CreateRightButtonsPanel(_arrRight);
			this.CreateLeftButtonsPanel(_arrLeft);
		}

		/// <summary>
		/// Barely fool proof.
		/// </summary>
		private int CreateRightButtonsPanel(ArrayList right)
		{
			// Buttons are laid out from the right edge leftwards, each one an 8 pixel gap left of
			// the one before it. Right anchoring keeps them against the edge when the window is
			// resized.
			int intLeft = this.panelRightAlignedButtons.ClientRectangle.Width;
			int intNumBtns = 0;

			foreach (TSMenuItemButton tmbtn in right)
			{
				this.panelRightAlignedButtons.Controls.Add(tmbtn);
				
				tmbtn.Top = CONST_BUTTON_GAP;
				tmbtn.Left = intLeft - tmbtn.Width - CONST_BUTTON_GAP;
				tmbtn.Anchor = AnchorStyles.Top | AnchorStyles.Right;
				intLeft = tmbtn.Left;
				_intRightButtonPanelWidth += tmbtn.Width;
				intNumBtns++;
			}

			// The total is the button widths plus one gap more than the count. Example: two 72
			// pixel buttons give 144 + 24 = 168.
			_intRightButtonPanelWidth += (CONST_BUTTON_GAP * (intNumBtns+1));
			return _intRightButtonPanelWidth;
		}
		
		/// <summary>
		/// Barely fool proof.
		/// </summary>
		private int CreateMiddleButtonsPanel(ArrayList middle)
		{
			_intCenterButtonsPanelWidth =0;
			return _intCenterButtonsPanelWidth;
		}

		/// <summary>
		/// Barely fool proof.
		/// </summary>
		private int CreateLeftButtonsPanel(ArrayList right)
		{
			// Buttons flow rightwards from an 8 pixel margin, each one starting a gap after the
			// previous button's right edge.
			int intLeft = CONST_BUTTON_GAP;
			int intNumBtns = 0;

			foreach (TSMenuItemButton tmbtn in right)
			{
				this.panelLeftAlignedButtons.Controls.Add(tmbtn);
				
				tmbtn.Top = CONST_BUTTON_GAP;
				tmbtn.Left = intLeft;
				tmbtn.Anchor = AnchorStyles.Top | AnchorStyles.Left;
				intLeft = tmbtn.Left + tmbtn.Width + CONST_BUTTON_GAP;
				_intLeftButtonPanelWidth += tmbtn.Width;
				intNumBtns++;
			}

			// The total uses the same rule as the right panel: widths plus (count + 1) gaps.
			// Example: one 72 pixel button gives 72 + 16 = 88.
			_intLeftButtonPanelWidth += (CONST_BUTTON_GAP * (intNumBtns+1));
			return _intLeftButtonPanelWidth;
		}

		/// <summary>
		/// Sort buttons into their appropriate collections.
		/// </summary>
		/// <param name="tmi">Button in question.</param>
		/// <param name="left">Left aligned collection.</param>
		/// <param name="middle">Middle aligned collection.</param>
		/// <param name="right">Right aligned collection</param>
		private void SortButtonLocation(TSMenuItemButton tmi, ArrayList left, ArrayList middle, ArrayList right)
		{
			switch (tmi.HAlignment)
			{
				case ContentAlignment.MiddleLeft:
					left.Add(tmi);
					break;
				case ContentAlignment.MiddleCenter:
					middle.Add(tmi);
					break;
				case ContentAlignment.MiddleRight:
					right.Add(tmi);
					break;
			}
		}

		/// <summary>
		/// Allows to set and get the window title of this form.
		/// </summary>
		public string WindowTitle
		{
			set
			{
				this.Text = value;
			}

			get
			{
				return this.Text;
			}
		}
		
		/// <summary>
		/// Allows to set and get whatever the button panel should be displayed or not.
		/// </summary>
		public bool ShowButtonsPanel
		{
			get
			{
				return this._boolShowButtons;
			}
			set
			{
				this._boolShowButtons = value;
				this.buttonsPanel.Visible = this._boolShowButtons;
			}
		}

		/// <summary>
		/// Allows to specify the command to use on the OK or Accept button.
		/// </summary>
		public ICommand MenuItemAccept
		{
			set
			{
				this._cmdAccept = value;
				if (this._cmdAccept != null)
				{
					// Each assignment makes a new button from the command. DisplayButtons must run
					// after the commands are set, or the buttons it lays out are out of date.
					this._tsmibAccept = new TSMenuItemButton(_cmdAccept);
				}
				else
				{
					this._tsmibAccept = null;
				}
			}
			get
			{
				return this._cmdAccept;
			}
		}

		/// <summary>
		/// Allows to specify the command to use on the Cancel button.
		/// </summary>
		public ICommand MenuItemCancel
		{
			set
			{
				this._cmdCancel = value;
				if (this._cmdCancel != null)
				{
					this._tsmibCancel = new TSMenuItemButton(_cmdCancel);
				}
				else
				{
					this._tsmibCancel = null;

				}
			}
			get
			{
				return this._cmdCancel;
			}
		}
		
		/// <summary>
		/// Allows to specify the command to use on the Apply button.
		/// </summary>
		public ICommand MenuItemApply
		{
			set
			{
				this._cmdApply = value;
				if (this._cmdApply != null)
				{
					this._tsmibApply = new TSMenuItemButton(_cmdApply);
				}
				else
				{
					this._tsmibApply = null;
				}
			}
			get
			{
				return this._cmdApply;
			}
		}

		public void AddDynamicMenuButton(ICommand cmd)
		{
			// A null command is ignored, so it never appears as a button.
			if (cmd != null)
			{
				this._arrButtons.Add(new TSMenuItemButton(cmd));
			}
		}

		#region Form Events
		/// <summary>
		/// Form Accepted event.
		/// </summary>
		protected void OnFormAccepted()
		{
			if (this.FormAccepted != null)
			{
				FormAccepted(this, new EventArgs());
			}
		}

		/// <summary>
		/// Form Cancelled event.
		/// </summary>
		protected void OnFormCanceled()
		{
			if (this.FormCanceled != null)
			{
				FormCanceled(this, new EventArgs());
			}
		}
		#endregion
	}
}
