/*
 * Provides a rich-text answer control: a toolbar with bold, italic and underline toggles, colour
 * and font-size drop-downs and image insertion above a borderless text box, and it returns its
 * content as RTF. Initialize reads the answer code, width and height from the answer's properties,
 * and the height becomes the threshold for resize notifications. Formatting of multi-character
 * selections goes through a scratch RichTextBox. Size events from the inner text box are re-raised
 * from this control with the toolbar height plus 25 added, and only when the result exceeds that
 * threshold.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.Controls;
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	/// <summary>
	/// Summary description for DynamicRichTextEditor.
	/// </summary>
	public class DynamicRichTextEditor : AnswerControlBase,IResizableAnswerControl
	{
		/// <summary>
		/// Raises the SizeChange, BeforeSizeChange and AfterSizeChange events that this control
		/// forwards, and performs image insertion.
		/// </summary>
		private RichTextBoxEx richTextBox;
		private PrireRel.Controls.Panel panelText;
		private System.Windows.Forms.ToolBar toolBar;
		private System.Windows.Forms.ImageList imageList;
		private System.Windows.Forms.ToolBarButton toolBarButtonBold;
		private System.Windows.Forms.ToolBarButton toolBarButtonItalic;
		private System.Windows.Forms.ToolBarButton toolBarButtonUnderline;
		private System.Windows.Forms.ToolBarButton toolBarButtonSep;
		private System.Windows.Forms.ToolBarButton toolBarButtonColor;
		private System.Windows.Forms.ContextMenu contextMenuColors;
		private System.Windows.Forms.MenuItem itemRed;
		private System.Windows.Forms.MenuItem itemBlack;
		private System.Windows.Forms.MenuItem itemYellow;
		private System.Windows.Forms.MenuItem itemBlue;
		private System.Windows.Forms.MenuItem itemGreen;
		private System.Windows.Forms.ContextMenu contextMenuFontSizes;
		private System.Windows.Forms.ToolBarButton toolBarButtonFontSize;
		private System.Windows.Forms.MenuItem item8;
		private System.Windows.Forms.MenuItem item9;
		private System.Windows.Forms.MenuItem item10;
		private System.Windows.Forms.MenuItem item11;
		private System.Windows.Forms.MenuItem item12;
		private System.Windows.Forms.MenuItem item14;
		private System.Windows.Forms.MenuItem item16;
		private System.Windows.Forms.MenuItem item18;
		private System.Windows.Forms.MenuItem item20;
		private System.Windows.Forms.MenuItem item22;
		private System.Windows.Forms.MenuItem item24;
		private System.Windows.Forms.MenuItem item26;
		private System.Windows.Forms.MenuItem item28;
		private System.Windows.Forms.MenuItem item36;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.MenuItem item48;
		private System.Windows.Forms.MenuItem item72;
		private System.Windows.Forms.ToolBarButton toolBarButtonInsertImage;
		private System.Windows.Forms.OpenFileDialog openFileDialog1;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Scratch box shared by ChangeFontColor, ChangeFontStyle and ChangeFontSize; each call
		/// replaces its Rtf with the current selection before editing it.
		/// </summary>
		PrireRel.Controls.RichTextBox rtbTemp = new PrireRel.Controls.RichTextBox();
		/// <summary>
		/// Assigned only from the "Height" property in Initialize; it stays 0 otherwise, so every
		/// forwarded size event with a positive height passes the threshold.
		/// </summary>
		private int _originalHeight;
		/// <summary>
		/// Used as both key and code of the single answer built in GetAnswers.
		/// </summary>
		public string SKSCode;
		#region Construction and Dispose
		public DynamicRichTextEditor()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			// These subscriptions must follow InitializeComponent, because richTextBox is created
			// there.
			richTextBox.SizeChange += new SizeChangeEventHandler(richTextBox_SizeChange);
            richTextBox.BeforeSizeChange += new SizeChangeEventHandler(richTextBox_BeforeSizeChange);
            richTextBox.AfterSizeChange += new SizeChangeEventHandler(richTextBox_AfterSizeChange);
		}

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
		#endregion

		#region Windows Form Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(DynamicRichTextEditor));
            this.toolBar = new System.Windows.Forms.ToolBar();
            this.toolBarButtonBold = new System.Windows.Forms.ToolBarButton();
            this.toolBarButtonItalic = new System.Windows.Forms.ToolBarButton();
            this.toolBarButtonUnderline = new System.Windows.Forms.ToolBarButton();
            this.toolBarButtonSep = new System.Windows.Forms.ToolBarButton();
            this.toolBarButtonColor = new System.Windows.Forms.ToolBarButton();
            this.contextMenuColors = new System.Windows.Forms.ContextMenu();
            this.itemRed = new System.Windows.Forms.MenuItem();
            this.itemBlack = new System.Windows.Forms.MenuItem();
            this.itemYellow = new System.Windows.Forms.MenuItem();
            this.itemBlue = new System.Windows.Forms.MenuItem();
            this.itemGreen = new System.Windows.Forms.MenuItem();
            this.toolBarButtonFontSize = new System.Windows.Forms.ToolBarButton();
            this.contextMenuFontSizes = new System.Windows.Forms.ContextMenu();
            this.item8 = new System.Windows.Forms.MenuItem();
            this.item9 = new System.Windows.Forms.MenuItem();
            this.item10 = new System.Windows.Forms.MenuItem();
            this.item11 = new System.Windows.Forms.MenuItem();
            this.item12 = new System.Windows.Forms.MenuItem();
            this.item14 = new System.Windows.Forms.MenuItem();
            this.item16 = new System.Windows.Forms.MenuItem();
            this.item18 = new System.Windows.Forms.MenuItem();
            this.item20 = new System.Windows.Forms.MenuItem();
            this.item22 = new System.Windows.Forms.MenuItem();
            this.item24 = new System.Windows.Forms.MenuItem();
            this.item26 = new System.Windows.Forms.MenuItem();
            this.item28 = new System.Windows.Forms.MenuItem();
            this.item36 = new System.Windows.Forms.MenuItem();
            this.item48 = new System.Windows.Forms.MenuItem();
            this.item72 = new System.Windows.Forms.MenuItem();
            this.toolBarButtonInsertImage = new System.Windows.Forms.ToolBarButton();
            this.imageList = new System.Windows.Forms.ImageList(this.components);
            this.richTextBox = new PrireRel.CybeTor.Controls.RichTextBoxEx();
            this.panelText = new PrireRel.Controls.Panel();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.panelText.SuspendLayout();
            this.SuspendLayout();
            // 
            // toolBar
            // 
            this.toolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat;
            this.toolBar.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] {
            this.toolBarButtonBold,
            this.toolBarButtonItalic,
            this.toolBarButtonUnderline,
            this.toolBarButtonSep,
            this.toolBarButtonColor,
            this.toolBarButtonFontSize,
            this.toolBarButtonInsertImage});
            this.toolBar.ButtonSize = new System.Drawing.Size(16, 16);
            this.toolBar.Divider = false;
            this.toolBar.DropDownArrows = true;
            this.toolBar.ImageList = this.imageList;
            this.toolBar.Location = new System.Drawing.Point(0, 0);
            this.toolBar.Name = "toolBar";
            this.toolBar.ShowToolTips = true;
            this.toolBar.Size = new System.Drawing.Size(536, 26);
            this.toolBar.TabIndex = 1;
            this.toolBar.ButtonClick += new System.Windows.Forms.ToolBarButtonClickEventHandler(this.toolBar_ButtonClick);
            // 
            // toolBarButtonBold
            // 
            this.toolBarButtonBold.ImageIndex = 0;
            this.toolBarButtonBold.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
            // 
            // toolBarButtonItalic
            // 
            this.toolBarButtonItalic.ImageIndex = 1;
            this.toolBarButtonItalic.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
            // 
            // toolBarButtonUnderline
            // 
            this.toolBarButtonUnderline.ImageIndex = 2;
            this.toolBarButtonUnderline.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
            // 
            // toolBarButtonSep
            // 
            this.toolBarButtonSep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
            // 
            // toolBarButtonColor
            // 
            this.toolBarButtonColor.DropDownMenu = this.contextMenuColors;
            this.toolBarButtonColor.ImageIndex = 3;
            this.toolBarButtonColor.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton;
            // 
            // contextMenuColors
            // 
            this.contextMenuColors.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.itemRed,
            this.itemBlack,
            this.itemYellow,
            this.itemBlue,
            this.itemGreen});
            // 
            // itemRed
            // 
            this.itemRed.Index = 0;
            this.itemRed.Text = "Red";
            this.itemRed.Click += new System.EventHandler(this.color_Click);
            // 
            // itemBlack
            // 
            this.itemBlack.Index = 1;
            this.itemBlack.Text = "Black";
            this.itemBlack.Click += new System.EventHandler(this.color_Click);
            // 
            // itemYellow
            // 
            this.itemYellow.Index = 2;
            this.itemYellow.Text = "Yellow";
            this.itemYellow.Click += new System.EventHandler(this.color_Click);
            // 
            // itemBlue
            // 
            this.itemBlue.Index = 3;
            this.itemBlue.Text = "Blue";
            this.itemBlue.Click += new System.EventHandler(this.color_Click);
            // 
            // itemGreen
            // 
            this.itemGreen.Index = 4;
            this.itemGreen.Text = "Green";
            this.itemGreen.Click += new System.EventHandler(this.color_Click);
            // 
            // toolBarButtonFontSize
            // 
            this.toolBarButtonFontSize.DropDownMenu = this.contextMenuFontSizes;
            this.toolBarButtonFontSize.ImageIndex = 4;
            this.toolBarButtonFontSize.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton;
            // 
            // contextMenuFontSizes
            // 
            this.contextMenuFontSizes.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.item8,
            this.item9,
            this.item10,
            this.item11,
            this.item12,
            this.item14,
            this.item16,
            this.item18,
            this.item20,
            this.item22,
            this.item24,
            this.item26,
            this.item28,
            this.item36,
            this.item48,
            this.item72});
            // 
            // item8
            // 
            this.item8.Index = 0;
            this.item8.Text = "8";
            this.item8.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item9
            // 
            this.item9.Index = 1;
            this.item9.Text = "9";
            this.item9.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item10
            // 
            this.item10.Index = 2;
            this.item10.Text = "10";
            this.item10.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item11
            // 
            this.item11.Index = 3;
            this.item11.Text = "11";
            this.item11.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item12
            // 
            this.item12.Index = 4;
            this.item12.Text = "12";
            this.item12.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item14
            // 
            this.item14.Index = 5;
            this.item14.Text = "14";
            this.item14.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item16
            // 
            this.item16.Index = 6;
            this.item16.Text = "16";
            this.item16.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item18
            // 
            this.item18.Index = 7;
            this.item18.Text = "18";
            this.item18.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item20
            // 
            this.item20.Index = 8;
            this.item20.Text = "20";
            this.item20.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item22
            // 
            this.item22.Index = 9;
            this.item22.Text = "22";
            this.item22.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item24
            // 
            this.item24.Index = 10;
            this.item24.Text = "24";
            this.item24.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item26
            // 
            this.item26.Index = 11;
            this.item26.Text = "26";
            this.item26.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item28
            // 
            this.item28.Index = 12;
            this.item28.Text = "28";
            this.item28.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item36
            // 
            this.item36.Index = 13;
            this.item36.Text = "36";
            this.item36.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item48
            // 
            this.item48.Index = 14;
            this.item48.Text = "48";
            this.item48.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // item72
            // 
            this.item72.Index = 15;
            this.item72.Text = "72";
            this.item72.Click += new System.EventHandler(this.fontSize_Click);
            // 
            // toolBarButtonInsertImage
            // 
            this.toolBarButtonInsertImage.ImageIndex = 5;
            // 
            // imageList
            // 
            this.imageList.ImageSize = new System.Drawing.Size(16, 16);
            this.imageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList.ImageStream")));
            this.imageList.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // richTextBox
            // 
            this.richTextBox.AutoSize = true;
            this.richTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBox.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextBox.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.richTextBox.Location = new System.Drawing.Point(1, 1);
            this.richTextBox.Name = "richTextBox";
            this.richTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None;
            this.richTextBox.Size = new System.Drawing.Size(534, 252);
            this.richTextBox.SizeRect = new System.Drawing.Rectangle(0, 0, 0, 0);
            this.richTextBox.TabIndex = 1;
            this.richTextBox.Text = "";
            this.richTextBox.ContentsResized += new System.Windows.Forms.ContentsResizedEventHandler(this.richTextBox_ContentsResized);
            this.richTextBox.TextChanged += new System.EventHandler(this.richTextBox_TextChanged);
            this.richTextBox.Enter += new System.EventHandler(this.richTextBox_Enter);
            // 
            // panelText
            // 
            this.panelText.BackColor = Color.FromArgb(54,204,254);
            this.panelText.Controls.Add(this.richTextBox);
            this.panelText.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelText.DockPadding.All = 1;
            this.panelText.Location = new System.Drawing.Point(0, 26);
            this.panelText.Name = "panelText";
            this.panelText.Size = new System.Drawing.Size(536, 254);
            this.panelText.TabIndex = 2;
            // 
            // menuItem4
            // 
            this.menuItem4.Index = -1;
            this.menuItem4.Text = "";
            // 
            // DynamicRichTextEditor
            // 
            this.BackColor = Color.FromArgb(231,243,253);
            this.Controls.Add(this.panelText);
            this.Controls.Add(this.toolBar);
            this.Name = "DynamicRichTextEditor";
            this.Size = new System.Drawing.Size(536, 280);
            this.panelText.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion

		/// <summary>
		/// SKSCode must be set, normally by Initialize, before this runs, since Hashtable.Add
		/// rejects a null key.
		/// </summary>
		public override Hashtable GetAnswers()
		{
			// Tao ra 1 ket qua
			Answer ans = new Answer();
			ans.Key=SKSCode;
			ans.SKSCode=SKSCode;
			ans.Value = richTextBox.Rtf;
			Hashtable AnsList = new Hashtable();
			AnsList.Add(ans.Key,ans);
			return AnsList;
		}
		
		public override void SetTabOrder(ref int index)
		{
			// The same counter is passed by reference through the base, then the panel, then the
			// text box, in that order.
			base.SetTabOrder (ref index);
			  SetTabIndex( panelText,ref index);
			  SetTabIndex( richTextBox,ref index);
		}
		public override void Initialize(DQAnswer ans)
		{
			richTextBox.TextChanged += new EventHandler(richTextBox_TextChanged);

			// The code from the DQAnswer is the default; a "SKSCode" property overrides it and is
			// written back so the caller's answer carries the same code.
			SKSCode = ans.SKSCode;
			if (ans.AnswerControlProperties["SKSCode"]!=null)
			{
				try
				{
					// A value that is not a string fails the cast and is ignored, leaving the
					// default code.
					SKSCode = (string )ans.AnswerControlProperties["SKSCode"]	;
					ans.SKSCode = SKSCode;
				}
				catch (Exception)
				{
				}
			}
            // Width arrives as a string, e.g. "300" sets both the text box and this control to
            // 300; a non-string or unparsable value leaves the width unchanged.
            if (ans.AnswerControlProperties["Width"] != null)
            {
                try
                {
                    Int32 Width = Int32.Parse((string)ans.AnswerControlProperties["Width"]);
                    this.richTextBox.Width = Width;
                    this.Width = Width;
                }
                catch (Exception)
                {
                }
            }
            // Besides sizing, Height sets OriginalHeight, below which forwarded size events are
            // suppressed.
            if (ans.AnswerControlProperties["Height"] != null)
            {
                try
                {
                    Int32 Height = Int32.Parse((string)ans.AnswerControlProperties["Height"]);
                    this.Height = Height;
                    this.richTextBox.Height = Height;
                    this.OriginalHeight = Height;

                }
                catch (Exception)
                {
                }
            }
		}

        #region IResizableAnswerControl Members

        public int OriginalHeight
        {
            get
            {
                return this._originalHeight;
            }
            set
            {
                this._originalHeight = value;
            }
        }

        #endregion

        public override void SetAnswer(PrireRel.CybeTor.DynamicSchema.BM.Answer answer)
		{
			// The stored value is treated as RTF text, matching what GetAnswers returns.
			richTextBox.Rtf = answer.Value.ToString();
		}
		public override bool IsInputValid()
		{
            return true;
		}
	

		/// <summary>
		/// OnSizeChange is empty here; actual resize notifications come from the richTextBox size
		/// events handled further down.
		/// </summary>
		private void richTextBox_TextChanged(object sender, System.EventArgs e)
		{
			// Notify the controls Dirty State has change
			OnDirtyStateChange();
            OnSizeChange();
		}

		/// <summary>
		/// With at most one character selected and a uniform font, the colour is set directly, so a
		/// bare caret also colours the text typed next. Otherwise the selected RTF is copied to
		/// rtbTemp, each character is recoloured, and the result replaces the selection, which is
		/// then reselected.
		/// </summary>
		void ChangeFontColor(Color newColor)
		{
			// retrieve the current Selection location
			int start = richTextBox.SelectionStart;
      
			// retrieve the current Selection length
			int length = richTextBox.SelectionLength;
      
			// counter
			int loopIndex = 0;
      
			// make sure we are not applying any color to nothing (principle of least surprise)
            if (length <= 1 && richTextBox.SelectionFont != null)
            {
                richTextBox.SelectionColor = newColor;
                return;
            }
			// assign the current Rtf to a temp rtb to work with
			rtbTemp.Rtf = richTextBox.SelectedRtf;
      
			// now loop through each character
			for (loopIndex = 0; loopIndex < length; loopIndex++)
			{
				// select a one character chunk
				rtbTemp.Select(loopIndex + 0, 1);
				// assign the color
				rtbTemp.SelectionColor = newColor;
			}
      
			// now keep the text selected
			rtbTemp.Select(0, length);
      
			// assign back the new Rtf (with changed color)
			richTextBox.SelectedRtf = rtbTemp.SelectedRtf;
      
			// reselect the RichTextBox original text
			richTextBox.Select(start, length);
		}
		/// <summary>
		/// Only the four single flags are accepted; a combined value such as Bold | Italic throws.
		/// Each character keeps its own font, so the flag is ORed in or masked out per character:
		/// removing Italic from a Bold|Italic character leaves Bold.
		/// </summary>
		void ChangeFontStyle(FontStyle style, bool add)
		{
			if (style != FontStyle.Bold &&
				style != FontStyle.Italic &&
				style != FontStyle.Strikeout &&
				style != FontStyle.Underline)
			{
				throw new InvalidProgramException("Invalid style parameter to ChangeFontStyle");
			}
      
          
			// retrieve the current Selection location
			int start = richTextBox.SelectionStart;
			// retrieve the current Selection length
			int length = richTextBox.SelectionLength;
			// counter
			int loopIndex = 0;
			// make sure we are not applying any font attribute to nothing (principle of least surprise)
            if (length <= 1 && richTextBox.SelectionFont != null)
			{
				// SelectionFont is non-null here, so its style can be combined directly without
				// the per-character pass.
				if (add == true)
					richTextBox.SelectionFont = new Font(richTextBox.SelectionFont, richTextBox.SelectionFont.Style | style);
				else
					richTextBox.SelectionFont = new Font(richTextBox.SelectionFont, richTextBox.SelectionFont.Style & ~style);
				return;
			}
			// assign the current Rtf to a temp rtb to work with
			rtbTemp.Rtf = richTextBox.SelectedRtf;
			// now loop through each character
			for (loopIndex = 0; loopIndex < length; loopIndex++)
			{
				// select a one character chunk
				rtbTemp.Select(loopIndex + 0, 1);
				// assign the font attribute
				if (add == true)
				{
					rtbTemp.SelectionFont = new Font(rtbTemp.SelectionFont, rtbTemp.SelectionFont.Style | style);
				}
				else
				{
					rtbTemp.SelectionFont = new Font(rtbTemp.SelectionFont, rtbTemp.SelectionFont.Style & ~style);
				}
			}
			// now keep the text selected
			rtbTemp.Select(0, length);
			// assign back the new Rtf (with changed font style)
			richTextBox.SelectedRtf = rtbTemp.SelectedRtf;
			// reselect the RichTextBox original text
			richTextBox.Select(start, length);
		}
		/// <summary>
		/// Each character keeps its font family and style; only the size changes. Sizes of zero or
		/// less throw.
		/// </summary>
		void ChangeFontSize(float fontSize)
		{
			if (fontSize <= 0)
			{
				throw new InvalidProgramException("Invalid font size parameter to ChangeFontSize");
			}
      
			// retrieve the current Selection location
			int start = richTextBox.SelectionStart;

			// retrieve the current Selection length
			int length = richTextBox.SelectionLength;
      
			// counter
			int loopIndex = 0;
      
			// make sure we are not applying any style to nothing (principle of least surprise)
            if (length <= 1 && richTextBox.SelectionFont != null)
			{
				// Builds a new Font from the current family and style, since a Font's size cannot
				// be changed in place.
				richTextBox.SelectionFont = new Font(
					richTextBox.SelectionFont.FontFamily,
					fontSize,
					richTextBox.SelectionFont.Style);
				return;
			}
      
			// assign the current Rtf to a temp rtb to work with
			rtbTemp.Rtf = richTextBox.SelectedRtf;
      
			// now loop through each character
			for (loopIndex = 0; loopIndex < length; loopIndex++)
			{
				// select a one character chunk
				rtbTemp.Select(loopIndex + 0, 1);
				// assign the font size
				rtbTemp.SelectionFont = new Font(
					rtbTemp.SelectionFont.FontFamily,
					fontSize,
					rtbTemp.SelectionFont.Style);
			}
			// now keep the text selected
			rtbTemp.Select(0, length);
			// assign back the new Rtf (with changed font size)
			richTextBox.SelectedRtf = rtbTemp.SelectedRtf;
      
			// reselect the RichTextBox original text
			richTextBox.Select(start, length);
		}
		/// <summary>
		/// The case numbers are positions in toolBar.Buttons, so they must follow the AddRange
		/// order in InitializeComponent. Pushed reflects the toggle state after the click, so
		/// pressing Bold adds it and releasing removes it.
		/// </summary>
		private void toolBar_ButtonClick(object sender, System.Windows.Forms.ToolBarButtonClickEventArgs e)
		{
			bool down = e.Button.Pushed;
		
			switch (toolBar.Buttons.IndexOf(e.Button))
			{
				case 0:
				// Bold Button
					ChangeFontStyle(FontStyle.Bold, down);
					break;
				case 1:
					// Italic Button
					ChangeFontStyle(FontStyle.Italic, down);
					break;
				case 2:
					// Underline Button
					ChangeFontStyle(FontStyle.Underline, down);
					break;
				case 3:
					// Separator
					break;
				// Colour and size are applied by the drop-down menu items, not by clicking the
				// button itself.
				case 4:
					// Font Color Button
					break;
                case 5:
                    // Font Size Button
                    break;
				case 6:
					// InsertImage Button
					this.InsertImage();
					break;
				default:
					break;
			}
		}

		/// <summary>
		/// Any failure while opening or loading the file is only written to the console; the text
		/// stays unchanged.
		/// </summary>
		private void InsertImage()
		{
			try
			{
				// Show the users Open dialog.
				if (DialogResult.OK == openFileDialog1.ShowDialog(this))
				{
					// Create an image from the file they selected.
					Image img = 
						Image.FromFile(openFileDialog1.FileName);
					// Insert the image into the rich Edit control.
					richTextBox.InsertImage(img);
				}
			}
			catch(Exception ex)
			{
				Console.Write(ex);
			}
		}
		
		private void color_Click(object sender, System.EventArgs e)
		{
			// Change the selection text color
			MenuItem mitem = (MenuItem)sender;
			// The menu text is read as a known colour name, e.g. "Red" gives Color.Red, so item
			// texts must stay valid colour names.
			this.ChangeFontColor(Color.FromName(mitem.Text));
		}

		private void fontSize_Click(object sender, System.EventArgs e)
		{
			// Change the selection font size
			MenuItem mitem = (MenuItem)sender;
			// The menu text is the point size, e.g. "12" becomes 12f.
			this.ChangeFontSize(float.Parse(mitem.Text));
		}

		private void richTextBox_ContentsResized(object sender, ContentsResizedEventArgs e)
		{
		}
		#region IResizableAnswerControl Members

        public event SizeChangeEventHandler SizeChange;

        public event SizeChangeEventHandler BeforeSizeChange;

        public event SizeChangeEventHandler AfterSizeChange;

        /// <summary>
        /// Empty: this control raises its size events only by forwarding those of richTextBox.
        /// </summary>
        public void OnSizeChange()
        {
        }

        Point MapPoints(Point p)
        {
            // Converts a screen point into this control's client coordinates.
            return this.PointToClient(p);
        }
        private void richTextBox_SizeChange(object sender, SizeChangeEventArgs e)
        {
            if (SizeChange != null)
            {
                // Adds the toolbar and a fixed 25-pixel margin to the text height: a text height
                // of 200 with a 26-pixel toolbar gives 251, forwarded only if above
                // OriginalHeight. The same args object is modified before it is passed on.
                e.NewHeight = e.NewHeight + this.toolBar.Height + 25;
                e.CursorPos = MapPoints(e.CursorPos);
                if(e.NewHeight > this.OriginalHeight)
                SizeChange(this, e);
            }
        }
        private void richTextBox_BeforeSizeChange(object sender, SizeChangeEventArgs e)
        {
            if (BeforeSizeChange != null)
            {
                // Same adjustment and threshold as richTextBox_SizeChange.
                e.NewHeight = e.NewHeight + this.toolBar.Height + 25;
                e.CursorPos = MapPoints(e.CursorPos);
                if (e.NewHeight > this.OriginalHeight)
                    BeforeSizeChange(this, e);
            }
        }
        private void richTextBox_AfterSizeChange(object sender, SizeChangeEventArgs e)
        {
            if (AfterSizeChange != null)
            {
                // Same adjustment and threshold as richTextBox_SizeChange.
                e.NewHeight = e.NewHeight + this.toolBar.Height + 25;
                e.CursorPos = MapPoints(e.CursorPos);
                if (e.NewHeight > this.OriginalHeight)
                    AfterSizeChange(this, e);
            }
        }

        #endregion

        private void richTextBox_Enter(object sender, EventArgs e)
        {
            // Runs whenever the text box gains focus, passing this control with both extra
            // arguments set to 0.
            OnRequestFocus(this, 0, 0);
        }
    }
}
