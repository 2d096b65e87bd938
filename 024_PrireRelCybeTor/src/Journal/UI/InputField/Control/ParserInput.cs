/*
 * A user control that wraps a rich text box for journal text, colors its tokens, checks it through
 * an ITextProcessor and offers a completion drop-down. Each key in the box clears error marks and
 * may trigger a shortcut: concepts, phrases, completion, check or plain-text paste. Text changes
 * set a flag that the 500 ms timer reads, and it then re-lexes every line to color it. Completion
 * partially parses the line up to the caret and saves the caret and the partial word. The combo
 * then filters on each key, and the chosen value is written back over that saved word. A parse
 * error sets errorMarked, which blocks coloring until the next key clears it.
 */
using System;
using System.IO;
using System.Text;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using antlr;
using PrireRel;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Exceptions;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.Control
{
	/// <summary>
	/// Provides parsing facilities for the user input journal textbox
	/// </summary>
	public class ParserInput : UserControl
	{
		/// <summary>
		/// Win32 message codes; ProcessKeyPreview compares incoming messages against WM_KEYDOWN.
		/// </summary>
		internal const int WM_KEYDOWN = 0x100;
		internal const int WM_KEYUP = 0x101;

		/// <summary>
		/// Combined with Ctrl in RichTextBoxInput_KeyDown, D raises ShowConceptsClicked and F
		/// raises ShowPhrasesClicked.
		/// </summary>
		internal const Keys SHORTCUT_BERGREBER = Keys.D;
		internal const Keys SHORTCUT_PHRASES = Keys.F;

		// Eksplicit maksimal længde af Journaltekst
		public const int MAX_LENGTH = 65535;

		/// <summary>
		/// WM_SETREDRAW turns painting off and on around coloring; EM_POSFROMCHAR asks the box for
		/// the client position of a character index.
		/// </summary>
		private const int WM_SETREDRAW = 0x0B;
		private const int EM_POSFROMCHAR = 0x426;

		/// <summary>
		/// These are compared with the lexer's tok.Type, so they must match its numbering; any
		/// other type gets the default style.
		/// </summary>
		private const int TOKEN_BEGREB = 4;
		private const int TOKEN_PROCEDUREKODE = 5;
		private const int TOKEN_RECEPT = 6;
		private const int TOKEN_RECEPTFREMSTILLING = 7;
		private const int TOKEN_NUMBER = 17;
		private const int TOKEN_NOTE = 18;

		/// <summary>
		/// Set by CreateInstance or the property; Parse, IsValidInput, PartialParse and Dispose are
		/// all called on it, so it must be set before checking, completing or disposing.
		/// </summary>
		private ITextProcessor _textProcessor = null;

		internal System.Windows.Forms.ComboBox ComboBoxCompletion;
		/// <summary>
		/// Caret offset saved when completion opens; a cancelled completion puts the caret back
		/// here.
		/// </summary>
		private int cursorPositionBeforeDropDown;
		/// <summary>
		/// The partial word and its absolute start offset; an accepted completion replaces exactly
		/// this span.
		/// </summary>
		private WordPostion wordPositionBeforeDropDown;
		private bool isDebug;
		/// <summary>
		/// True while error underlining is shown; both colorizers return early while it is set, and
		/// ClearUnderlining only works when it is set.
		/// </summary>
		private bool errorMarked;
		private System.ComponentModel.IContainer components;
		private JournalTextBox RichTextBoxInput;
		internal System.Windows.Forms.Label LabelHelp;
		internal System.Windows.Forms.Label LabelDebug;
		internal System.Windows.Forms.ToolTip ToolTipError;
		internal System.Windows.Forms.Timer TimerColorize;
		private bool _isDirty;

		/// <summary>
		/// Raised with false on every text change of the box.
		/// </summary>
		public event StateChangedEventHandler StateChanged;
		public delegate void StateChangedEventHandler(bool currentStateIsValid);
		public event System.EventHandler ShowConceptsClicked;
		public event System.EventHandler ShowPhrasesClicked;

		/// <summary>
		/// property TextProcessor
		/// allows setting of the text processing implementation
		/// </summary>
		/// <value>An ITextProcessor</value>
		public ITextProcessor TextProcessor
		{
			set { _textProcessor = value; }
			get { return _textProcessor; }
		}

		private bool isSyntaxHighlighting = true;
		/// <summary>
		/// Starts true so the first timer tick colors whatever text is already present.
		/// </summary>
		private bool IsUncolorizedChanges = true;

        /// <summary>
        /// Creates a new ParserInput
        /// </summary>
        protected ParserInput()
        {
			// InitializeComponent must run first because Init hooks TimerColorize.Tick, and that
			// timer is created there.
			InitializeComponent();
            Init();
        }

        public static ParserInput CreateInstance(ITextProcessor processor)
        {
            // The constructor is protected, so this factory is the way to get an instance; it
            // hides the debug label, turns highlighting on and fills the parent.
            ParserInput ctl = new ParserInput();
            ctl.BackColor = Color.FromArgb(Convert.ToByte(231), Convert.ToByte(243), Convert.ToByte(255));
            ctl.DebugMode = false;
            ctl.Name = "PIStd";
            ctl.SyntaxHighlighting = true;
            ctl.TabIndex = 0;
            ctl.Dock = DockStyle.Fill;
            ctl.TextProcessor = processor;

            return ctl;
        }

        private void Init()
        {
            IsDirty = false;

            //new JournalTextBox
            RichTextBoxInput = new JournalTextBox();
            RichTextBoxInput.BorderStyle = System.Windows.Forms.BorderStyle.None;
            RichTextBoxInput.Dock = System.Windows.Forms.DockStyle.Fill;
            RichTextBoxInput.Location = new System.Drawing.Point(0, 0);
            RichTextBoxInput.Name = "RichTextBoxInput";
            RichTextBoxInput.Size = new System.Drawing.Size(536, 200);
            RichTextBoxInput.TabIndex = 0;
            RichTextBoxInput.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Regular);
            RichTextBoxInput.Text = "";
            RichTextBoxInput.KeyDown += new System.Windows.Forms.KeyEventHandler(this.RichTextBoxInput_KeyDown);
            RichTextBoxInput.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.RichTextBoxInput_KeyPress);
            RichTextBoxInput.TextChanged += new System.EventHandler(this.RichTextBoxInput_TextChanged);
            // The text box is built here in code and added before the combo; the combo stays
            // hidden until completion opens it.
            this.Controls.Add(RichTextBoxInput);


			// create and initialize the combobox for completion list
			this.ComboBoxCompletion = new CompletionComboBox();
			this.ComboBoxCompletion.Name = "ComboBoxCompletion";
			this.ComboBoxCompletion.Size = new System.Drawing.Size(300, 21);
			this.ComboBoxCompletion.Text = "";
			this.ComboBoxCompletion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown;
            this.ComboBoxCompletion.Visible = false;
			this.Controls.Add(this.ComboBoxCompletion);

			this.ComboBoxCompletion.KeyDown += new System.Windows.Forms.KeyEventHandler(this.ComboBoxCompletion_KeyDown);
			this.ComboBoxCompletion.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.ComboBoxCompletion_KeyPress);
            this.ComboBoxCompletion.KeyUp += new KeyEventHandler(this.ComboBoxCompletion_KeyUp);


			TimerColorize.Tick += new System.EventHandler(this.TimerColorize_Tick);
        }

        protected override bool ProcessKeyPreview(ref Message m)
        {
            // Escape while the combo is visible cancels completion (null input restores the
            // caret); returning true consumes the key so the combo never sees it.
            if (m.WParam.ToInt32() == (int)Keys.Escape & m.Msg == ParserInput.WM_KEYDOWN && this.ComboBoxCompletion.Visible)
            {
                this.ReturnControlFromCombo(null, null);
                return true;
            }

            return base.ProcessKeyPreview(ref m);
        }

		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				// Disposes the text processor together with the control.
				TextProcessor.Dispose();
				
				//new JournalTextBox
				RichTextBoxInput.Dispose();
				RichTextBoxInput = null;
				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		/// <summary>
		/// Creates the two labels, the error tooltip and the colorizing timer, which is enabled
		/// with a 500 ms interval; both labels start hidden.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()] private void InitializeComponent()
		{


			// NOTE: The following procedure is required by the Windows Form Designer
			// It can be modified using the Windows Form Designer.  
			// Do not modify it using the code editor.

			this.components = new System.ComponentModel.Container();
			this.LabelHelp = new System.Windows.Forms.Label();
			this.LabelDebug = new System.Windows.Forms.Label();
			this.ToolTipError = new System.Windows.Forms.ToolTip(this.components);
			this.TimerColorize = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			//
			//LabelHelp
			//
			this.LabelHelp.BackColor = Color.FromArgb(Convert.ToByte(231), Convert.ToByte(243), Convert.ToByte(255));
			this.LabelHelp.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.LabelHelp.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.LabelHelp.Location = new System.Drawing.Point(0, 184);
			this.LabelHelp.Name = "LabelHelp";
			this.LabelHelp.Size = new System.Drawing.Size(536, 16);
			this.LabelHelp.TabIndex = 1;
			this.LabelHelp.Text = "Vejledning";
			this.LabelHelp.Visible = false;
			//
			//LabelDebug
			//
			this.LabelDebug.BackColor = Color.FromArgb(Convert.ToByte(231), Convert.ToByte(243), Convert.ToByte(255));
			this.LabelDebug.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Convert.ToByte(0));
			this.LabelDebug.Location = new System.Drawing.Point(0, 168);
			this.LabelDebug.Name = "LabelDebug";
			this.LabelDebug.Size = new System.Drawing.Size(536, 16);
			this.LabelDebug.TabIndex = 2;
			this.LabelDebug.Text = "Debug";
			this.LabelDebug.Visible = false;
			//
			//TimerColorize
			//
			this.TimerColorize.Enabled = true;
			this.TimerColorize.Interval = 500;
			//
			//ParserInput
			//
			this.BackColor = Color.FromArgb(Convert.ToByte(231), Convert.ToByte(243), Convert.ToByte(255));
			this.Controls.Add(this.LabelDebug);
			this.Controls.Add(this.LabelHelp);
			this.Name = "ParserInput";
			this.Size = new System.Drawing.Size(536, 200);
			this.ResumeLayout(false);
		}
		#endregion

		#region properties

		/// <summary>
		/// When false, both colorizers return at once; colors already applied stay.
		/// </summary>
		public bool SyntaxHighlighting {
			get { return isSyntaxHighlighting; }
			set { isSyntaxHighlighting = value; }
		}

		/// <summary>
		/// Setting this to true makes the next timer tick recolor all lines.
		/// </summary>
		public bool UncolorizedChanges {
			get { return IsUncolorizedChanges; }
			set { IsUncolorizedChanges = value; }
		}

		/// <summary>
		/// The debug label shows the last matched token and rule after each completion request.
		/// </summary>
		public bool DebugMode {
			get { return isDebug; }
			set 
			{
				isDebug = value;
				if (isDebug) {
					LabelDebug.Show();
				}
				else {
					LabelDebug.Hide();
				}
			}
		}
		#endregion
		#region "Business Methods"

		private JournalEntry ParseInput(string stext)
		{
			return TextProcessor.Parse(stext);
		}
		
		public bool CheckInputSilently()
		{
			// Validates InputText, with blank lines collapsed, and shows nothing.
			return TextProcessor.IsValidInput(InputText);
		}

		/// <summary>
		/// Success shows the entry's text in the popup; a JournalParserException is underlined and
		/// explained; other exceptions reach the caller. Either handled path returns false.
		/// </summary>
		public bool CheckInput()
		{
			JournalEntry entry;
			try {
				entry = TextProcessor.Parse(InputText);
				string infomessage = String.Format("Alt OK: \r\n{0}", entry.ToString());
				ShowHelpPopup(infomessage);
			} catch (JournalParserException ex) {
				DisplayErrorMessage(ex);
			}
			return false;
		}

		private void DisplayErrorMessage(JournalParserException ex) {
			errorMarked = true;
			DisplayError diserr = ex.HelpMessage;
			String currentLine = "";
			// diserr.Line is 1-based; if it lies past the last line, currentLine stays empty and
			// the underline length is zero.
			if (diserr.Line - 1 < RichTextBoxInput.Lines.Length) {
				currentLine = RichTextBoxInput.Lines[diserr.Line - 1];
			}
			if (diserr.UnknownText != null) {
				// Marks the last occurrence of the unknown text; e.g. line "ab xy" with unknown
				// text "xy" gives column 3 and a 2-character underline.
				int ix = currentLine.LastIndexOf(diserr.UnknownText);
				UnderlineSelection(ex.Line, ix, diserr.UnknownText.Length);
			} else if (diserr.MarkLine) {
				UnderlineSelection(ex.Line, 0, currentLine.Length);
			} else {
				UnderlineSelection(ex.Line, 0, currentLine.Length);
			}
			// Underlining runs first because it moves the selection; this then leaves the caret at
			// the start of the error line.
			GoToLineAndColumn(RichTextBoxInput, ex.Line, 0);

			ShowHelpPopup(diserr.Message);
		}

		internal void InsertTextAtPosition(string text, int pos)
		{
			// Rebuilds the text around pos; a pos past the end appends. E.g. "abc", "X", pos 1
			// gives "aXbc" with the caret at 2. Each Text assignment raises TextChanged.
			String postText = "";
			if (pos <= RichTextBoxInput.Text.Length) {
				postText = RichTextBoxInput.Text.Substring(pos);
			}
			RichTextBoxInput.Text = RichTextBoxInput.Text.Substring(0, Math.Min(pos, RichTextBoxInput.Text.Length));
			RichTextBoxInput.Text = RichTextBoxInput.Text + text + postText;
			int lineNo = RichTextBoxInput.GetLineFromCharIndex(pos);
			RichTextBoxInput.Select(pos + text.Length, 0);
		}

		private String GetCurrentLineToCursor()
		{
			// Walks back from the caret to the previous CR or LF and returns the text from there
			// to the caret. E.g. "ab\ncd" with caret 5 gives "cd"; caret 0 gives "".
			int cursorPos = RichTextBoxInput.SelectionStart;
			string currentLine = "";
			if (cursorPos > 0) {
				String inputStr = RichTextBoxInput.Text;
				bool lineFound = false;
				int currentIndex = cursorPos;
				while (currentIndex > 0 && !lineFound) {
					// Indexes the box's own text with its caret offset, blank lines included.
					char currentChar = inputStr[currentIndex - 1];
					if (Convert.ToInt32(currentChar) == 10 | Convert.ToInt32(currentChar) == 13) {
						lineFound = true;
					} else {
						currentIndex = currentIndex - 1;
					}
				}
				if (lineFound | currentIndex == 0) {
					currentLine = inputStr.Substring(currentIndex, cursorPos - currentIndex);
				}
				return currentLine;
			} else {
				return "";
			}
		}

		/// <summary>
		/// Word is the partial text before the caret that completion may replace; Column is its
		/// absolute start offset in the box.
		/// </summary>
		private struct WordPostion {
			internal String Word;
			internal int Column;
		}

		/// <summary>
		/// Reads SelectionStart, so the caret must still sit at the end of currentLine when this
		/// runs.
		/// </summary>
		private WordPostion GetWordAfterLastMatch(string currentLine, string lastMatch, int absolutColumn)
		{
			WordPostion wp;
			wp = new WordPostion();
			if (currentLine != null && currentLine.Length > 0) {
				if (lastMatch == null || lastMatch.Length == 0) {
					// With no last match, the whole line before the caret counts as the word.
					wp.Word = currentLine;
					wp.Column = RichTextBoxInput.SelectionStart - currentLine.Length;
				} else {
					// TrimEnd with an empty array trims trailing white space.
					string strippedMatch = lastMatch.TrimEnd(new char[]{});
					int firstOccurrence = currentLine.LastIndexOf(strippedMatch);
					if (firstOccurrence > -1) {
						// The +1 skips one separator after the match. E.g. line "D 12 ab" and
						// match "12 ": stripped "12" found at 2, eow 5, Word "ab", Column caret -
						// 7 + 5.
						int eow = firstOccurrence + strippedMatch.Length + 1;
						eow = Math.Min(currentLine.Length, eow);

						wp.Word = currentLine.Substring(eow);
						wp.Column = RichTextBoxInput.SelectionStart - currentLine.Length + eow;
					} else {
						// If the match is not found in the line, completion inserts at the caret
						// and replaces nothing.
						wp.Word = "";
						wp.Column = RichTextBoxInput.SelectionStart;
					}
				}
			} else {
				wp.Word = "";
				wp.Column = RichTextBoxInput.SelectionStart;
			}
			return wp;
		}

		private void UnderlineSelection(int line, int fromIndex, int len)
		{
			errorMarked = true;
			int oldStart = RichTextBoxInput.SelectionStart;
			int start = fromIndex;

			// With line > -1, fromIndex is a column on that 1-based line; otherwise it is an
			// absolute offset.
			if (line > -1) {
                GoToLineAndColumn(RichTextBoxInput, line, fromIndex);
				start = RichTextBoxInput.SelectionStart;
			}

			// Clamps the span to the text end so Select never runs past it.
			int length = Math.Min(InputText.Length - start, len);
			RichTextBoxInput.Select(start, length);
			// ErrorMode(true) applies to the selected span; the original caret is restored before
			// ErrorMode(false) is set.
			RichTextBoxInput.ErrorMode(true);
			RichTextBoxInput.Select(oldStart, 0);
			RichTextBoxInput.ErrorMode(false);
		}

		private void ClearUnderlining()
		{
			if (errorMarked) {
				int oldStart = RichTextBoxInput.SelectionStart;
				// Clears underlining over the whole text, then restores the caret; clearing the
				// flag lets coloring resume.
				RichTextBoxInput.Select(0, InputText.Length);
				RichTextBoxInput.SelectionUnderlineStyle = PrireRel.CybeTor.Journal.UI.InputField.Control.JournalTextBox.UnderlineStyle.None;
				RichTextBoxInput.Select(oldStart, 0);
				errorMarked = false;
			}
		}

		private void ClearErrorDisplay()
		{
			ClearUnderlining();
			// Called for every key pressed in the box, so an error display lasts only until the
			// next key.
			ToolTipError.Hide(RichTextBoxInput);
		}

		/// <summary>
		/// Shows the message in the error tip at the help popup's place until the next key; the
		/// tip shows on every platform, where Help.ShowPopup shows nothing under Mono.
		/// </summary>
		private void ShowHelpPopup(string message)
		{
			ToolTipError.Show(message, RichTextBoxInput, RichTextBoxInput.PointToClient(GetHelpPopupPosition()));
		}

		#endregion

		/// <summary>
		/// Init sets it false and every KeyPress in the box sets it true; assigning InputText does
		/// not touch it.
		/// </summary>
		public bool IsDirty {
			get { return _isDirty; }
			set	{
				_isDirty = value;
			}
		}
 
		#region Events
		private void RichTextBoxInput_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.Control && e.KeyCode == SHORTCUT_BERGREBER) {
				ShowConcepts();
			}

			if (e.Control && e.KeyCode == SHORTCUT_PHRASES) {
				ShowPhrases();
			}
			// Runs after the shortcuts but before the check below, so marks made by Alt+Shift+C
			// survive this key.
			ClearErrorDisplay();
			if (e.Control && e.KeyCode == Keys.Space) {
				// Handled stops the box from acting on Ctrl+Space itself.
				PrepareCompletionCombo();
				e.Handled = true;
			} else if (e.Alt && e.Shift && e.KeyCode == Keys.C) {
				CheckInput();
			}
			
			if (e.KeyCode == Keys.V && e.Control) {
				// Pastes only the Unicode text form of the clipboard and marks the key handled, so
				// the box's own formatted paste does not run.
				DataFormats.Format format = DataFormats.GetFormat(DataFormats.UnicodeText);
			    if (RichTextBoxInput.CanPaste(format))
			    {
			        RichTextBoxInput.Paste(format);
			    }
			    e.Handled = true;
			}
		}
		private void RichTextBoxInput_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			// Swallows a space typed with any modifier held, so Ctrl+Space opens completion
			// without inserting a space.
			if ((e.KeyChar == ' ')) {
				if (ModifierKeys != System.Windows.Forms.Keys.None) {
					e.Handled = true;
				}
			}
			IsDirty = true;
		}

		private void RichTextBoxInput_TextChanged(object sender, System.EventArgs e)
		{
			// Coloring is deferred to the timer, so fast typing triggers at most one recolor per
			// tick.
			IsUncolorizedChanges = true;
			if (StateChanged != null) StateChanged(false);
		}

		private System.Drawing.Point GetCurrentTextBoxPosition()
		{
			System.Drawing.Point p;
			p = new System.Drawing.Point();

			// The caret's client position inside the box, shifted by the box's offset to give
			// coordinates in this control for placing the combo.
			p = PosFromChar(RichTextBoxInput, RichTextBoxInput.SelectionStart);
			p.Y += RichTextBoxInput.Top;
			p.X += RichTextBoxInput.Left;

			return p;
		}

		private void GoToLineAndColumn(RichTextBox RTB, int Line, int Column)
		{
			int First = 0;
			//Note line-1: if you want 3, you goto to 2, same as Ctrl-G on VS
			for (int i = 0; i < Line - 1 && i < RTB.Lines.Length; i++) {
				First += RTB.Lines[i].Length + 1;
			}

			RTB.Focus();
			//Note add column number
			RTB.Select(First + Column, 0);
		}

		public Point GetHelpPopupPosition()
		{
			Point p = this.RichTextBoxInput.PointToScreen(GetCurrentTextBoxPosition());
			// Places the popup 25 pixels right of and below the caret, in screen coordinates.
			p.X = p.X + 25;
			p.Y = p.Y + 25;
			return p;
		}

		public static Point PosFromChar(System.Windows.Forms.RichTextBox rtb, int charindex)
		{
			IntPtr point = IntPtr.Zero;

			point = General.SendMessage(rtb.Handle, EM_POSFROMCHAR, charindex, 0);

			// The result packs x in the low 16 bits and y in the high 16 bits, which the
			// Point(int) constructor unpacks.
			return new Point(point.ToInt32());
		}

		/// <summary>
		/// index is the absolute offset of the line's start; each token's span is selected, styled,
		/// and index advances by the token's length.
		/// </summary>
		private void SyntaxColorizeLine(string line, int index)
		{
			try {
				if (!isSyntaxHighlighting | errorMarked) {
					return;
				}
				General.SendMessage(RichTextBoxInput.Handle, WM_SETREDRAW, 0, 0);
				int currentSelectionStart = RichTextBoxInput.SelectionStart;
				int currentSelectionLength = RichTextBoxInput.SelectionLength;

				var textReader = new StringReader(line);

	            // create our lexer with the contents of the line
				var lexer = new CariesJournalLexer(textReader);
				// Whitespace tokens must be returned so that summed token lengths stay aligned
				// with offsets in the box.
				lexer.skipWSToken = false;

				string tokenTxt = null;

				try {
					antlr.Token tok = lexer.nextToken();
					while (tok != null && tok.Type != antlr.Token.EOF_TYPE) {
						tokenTxt = tok.getText();
						RichTextBoxInput.SelectionStart = index;
						RichTextBoxInput.SelectionLength = tokenTxt.Length;
						SetSelectionColorForTokenType(tok.Type, tokenTxt);
						index = index + tokenTxt.Length;
						tok = lexer.nextToken();
					}
				} catch (Exception) {

				}
				RichTextBoxInput.SelectionStart = currentSelectionStart;
				RichTextBoxInput.SelectionLength = currentSelectionLength;
			} finally {
				// The finally block turns painting back on and repaints on every exit, including
				// the early return.
				General.SendMessage(RichTextBoxInput.Handle, WM_SETREDRAW, 1, 0);
				RichTextBoxInput.Invalidate();
			}
		}

		private void SyntaxColorizeLine()
		{
            int index = 0;

            foreach (string line in RichTextBoxInput.Lines)
            {
                SyntaxColorizeLine(line, index);
                // The +1 counts the newline between lines. E.g. lines "ab","c" are colored from
                // offsets 0 and 3.
                index = index + line.Length + 1;
            }
		}

		/// <summary>
		/// Colors only the line that holds the caret, found by scanning back to the previous '\n'
		/// and forward to the next.
		/// </summary>
		private void SyntaxColorizeLineOld()
		{
			if (!isSyntaxHighlighting | errorMarked) {
				return;
			}
			try {
				General.SendMessage(RichTextBoxInput.Handle, WM_SETREDRAW, 0, 0);
				int index = 0;
				int endIndex = 0;
				if (RichTextBoxInput.SelectionStart > 0) {
					index = RichTextBoxInput.SelectionStart - 1;
					while (index >= 1) {
						if (InputText[index] == '\n') {
							index = index + 1;
							break;
						}
						index--;
					}
				}

				int length = InputText.Length;

				endIndex = RichTextBoxInput.SelectionStart;
				while (endIndex < length) {
					if (InputText[endIndex] == '\n') {
						break;
					}
					endIndex++;
				}

				if (index < 0) {
					return;
				}

				String currentLine = InputText.Substring(index, endIndex - index);
                
				int currentSelectionStart = RichTextBoxInput.SelectionStart;
				int currentSelectionLength = RichTextBoxInput.SelectionLength;
                
				int lineStart = index;

				var textReader = new StringReader(currentLine);

				// create our lexer with the contents of the line
				var lexer = new CariesJournalLexer(textReader);
				lexer.skipWSToken = false;

				string tokenTxt = null;

				try {
					antlr.Token tok = lexer.nextToken();
					while (tok != null && tok.Type != antlr.Token.EOF_TYPE) {
						tokenTxt = tok.getText();
						RichTextBoxInput.SelectionStart = lineStart;

						RichTextBoxInput.SelectionLength = tokenTxt.Length;
						SetSelectionColorForTokenType(tok.Type, tokenTxt);
						lineStart = lineStart + tokenTxt.Length;
						tok = lexer.nextToken();
					}
				} catch (Exception) {

				}
				RichTextBoxInput.SelectionStart = currentSelectionStart;
				RichTextBoxInput.SelectionLength = currentSelectionLength;
			} finally {
				General.SendMessage(RichTextBoxInput.Handle, WM_SETREDRAW, 1, 0);
				RichTextBoxInput.Invalidate();
			}
		}
        
		private static bool ValueEquality(Font fontX, Font fontY)
		{
			// Compares name, size and style only.
			if (fontX.Name == fontY.Name & fontX.Size == fontY.Size & fontX.Style == fontY.Style) {
				return true;
			}
			return false;
		}

		private static bool ValueEquality(Color colorX, Color colorY)
		{
			// Compares ARGB parts only, so a named color and an unnamed color with the same value
			// count as equal, which Color.Equals does not do.
			if (colorX.A == colorY.A & colorX.B == colorY.B & colorX.G == colorY.G & colorX.R == colorY.R) {
				return true;
			}
			return false;
		}

		/// <summary>
		/// Sets color and font only when they differ. For the first four token kinds it also
		/// replaces the selected text with the token text when they differ. Note and number tokens
		/// only get styled.
		/// </summary>
		private void SetSelectionColorForTokenType(int tokenType, String tokenTxt)
		{
			if (tokenType == TOKEN_BEGREB) {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, KeywordManager.DIAGNOSIS_COLOR))) {
					RichTextBoxInput.SelectionColor = KeywordManager.DIAGNOSIS_COLOR;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.DIAGNOSIS_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.DIAGNOSIS_FONT;
				}
				if (RichTextBoxInput.SelectedText != tokenTxt) {
					RichTextBoxInput.SelectedText = tokenTxt;
				}
			} else if (tokenType == TOKEN_PROCEDUREKODE) {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, KeywordManager.INTERVENTION_COLOR))) {
					RichTextBoxInput.SelectionColor = KeywordManager.INTERVENTION_COLOR;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.INTERVENTION_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.INTERVENTION_FONT;
				}
				if (RichTextBoxInput.SelectedText != tokenTxt) {
					RichTextBoxInput.SelectedText = tokenTxt;
				}
			} else if (tokenType == TOKEN_RECEPT) {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, KeywordManager.MEDICATION_COLOR))) {
					RichTextBoxInput.SelectionColor = KeywordManager.MEDICATION_COLOR;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.MEDICATION_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.MEDICATION_FONT;
				}
				if (RichTextBoxInput.SelectedText != tokenTxt) {
					RichTextBoxInput.SelectedText = tokenTxt;
				}
			} else if (tokenType == TOKEN_RECEPTFREMSTILLING) {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, Color.SaddleBrown))) {
					RichTextBoxInput.SelectionColor = Color.SaddleBrown;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.MEDICATION_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.MEDICATION_FONT;
				}
				if (RichTextBoxInput.SelectedText != tokenTxt) {
					RichTextBoxInput.SelectedText = tokenTxt;
				}
			} else if (tokenType == TOKEN_NOTE) {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, KeywordManager.NOTE_COLOR))) {
					RichTextBoxInput.SelectionColor = KeywordManager.NOTE_COLOR;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.NOTE_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.NOTE_FONT;
				}
			} else if (tokenType == TOKEN_NUMBER) {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, KeywordManager.NUMBER_COLOR))) {
					RichTextBoxInput.SelectionColor = KeywordManager.NUMBER_COLOR;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.NUMBER_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.NUMBER_FONT;
				}
			} else {
				if (!(ValueEquality(RichTextBoxInput.SelectionColor, KeywordManager.DEFAULT_COLOR))) {
					RichTextBoxInput.SelectionColor = KeywordManager.DEFAULT_COLOR;
				}
				if (!(ValueEquality(RichTextBoxInput.SelectionFont, KeywordManager.DEFAULT_FONT))) {
					RichTextBoxInput.SelectionFont = KeywordManager.DEFAULT_FONT;
				}
			}
		}

		private void ComboBoxCompletion_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.Control) {
				switch (e.KeyCode) {
					default:
						break;
				}
			}
		}
		/// <summary>
		/// Tab (9) or Enter (13) accepts: combo.Text is returned only when an item is selected;
		/// otherwise the null input cancels and the caret is restored.
		/// </summary>
		private void ComboBoxCompletion_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			//returns int ascii value of char
			int ascii = Convert.ToInt32(e.KeyChar);
			ComboBox combo = ComboBoxCompletion;

			if (ascii == 9 | ascii == 13) { //tab or carriage return 

				combo.SelectionLength = 0;
				string input = null;
				if (combo.SelectedItem != null) {
					input = combo.Text;
				}
				string extraChar = null;
				if (ascii == 9) {
					// Tab appends a space after the inserted value; with Enter the null extraChar
					// adds nothing.
					extraChar = " ";
				}
				this.ReturnControlFromCombo(input, extraChar);

			} else  {
				bool handled = AppendComboText(combo, e.KeyChar);
				e.Handled = handled;
			}
		}

        private void ComboBoxCompletion_KeyUp(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Delete raises no KeyPress, so the filter is reapplied here from the combo's current
            // text.
            if (e.KeyCode == Keys.Delete)  
            {
                String filter = ComboBoxCompletion.Text;
                FilterCombo(ComboBoxCompletion, filter);
            }
        }

		private bool AppendComboText(ComboBox combo, char keyChar)
		{
			String filter = null;
			// Keys values Escape, Return and Back equal their control-character codes 27, 13 and
			// 8. Escape and Return are left unhandled here, since ProcessKeyPreview and KeyPress
			// deal with them.
			if (!(keyChar == Convert.ToChar(Keys.Escape) | keyChar == Convert.ToChar(Keys.Return))) {

				bool backspace = keyChar == Convert.ToChar(Keys.Back);

				// A selection means an auto-completed suffix is shown: backspace drops the last
				// typed character, and any other key replaces the suffix.
				if (combo.SelectionLength > 0) {
					//backspace is pressed
					if (backspace) {
						filter = combo.SelectionStart > 0 ? combo.Text.Substring(0, combo.SelectionStart - 1) : combo.Text.Substring(combo.SelectionLength - 1);
					} else {
						filter = combo.Text.Substring(0, combo.SelectionStart) + keyChar;
					}
				} else {
					string strippedText = combo.Text.Length > 0 ? combo.Text.Substring(0, combo.Text.Length - 1) : combo.Text;
					filter = backspace ? strippedText : combo.Text + keyChar;
				}

				this.FilterCombo(combo, filter);

				// On a match the item is selected and its text after the typed prefix is
				// highlighted, so the next key replaces it. E.g. typing "Ka" with item "Karies"
				// selects from offset 2.
				int foundIndex = combo.FindString(filter);
				if (foundIndex != -1) {
					combo.SelectedIndex = foundIndex;
					combo.SelectionStart = filter.Length;
					combo.SelectionLength = combo.Text.Length - combo.SelectionStart + 1;
				} else {
					combo.Text = filter;
					combo.SelectionStart = filter.Length + 1;
				}

				return true;
			} else  {
				return false;
			}
		}

        private void FilterCombo(ComboBox combo, String filter)
        {
            DataView filteredData = null;

            if (combo.DataSource is DataView)
            {
                filteredData = (DataView)combo.DataSource;

                // Prefix match on the Text column; a null filter escapes to "" and matches every
                // row.
                filteredData.RowFilter = "Text like '" + EscapeLikeValue(filter) + "*'";
            }
        }

        /// <summary>
        /// Escapes text for a DataView RowFilter LIKE: quotes are doubled, and wildcard and bracket
        /// characters are wrapped in brackets so they match literally. E.g. "a'b*" becomes
        /// "a''b[*]".
        /// </summary>
        private static String EscapeLikeValue(String value)
        {
            if (value == null) {
                return "";
            }
            StringBuilder escaped = new StringBuilder(value.Length);
            foreach (char ch in value) {
                switch (ch) {
                    case '\'':
                        escaped.Append("''");
                        break;
                    case '*':
                    case '%':
                    case '[':
                    case ']':
                        escaped.Append('[').Append(ch).Append(']');
                        break;
                    default:
                        escaped.Append(ch);
                        break;
                }
            }
            return escaped.ToString();
        }

		private void PrepareCompletionCombo()
		{
			String currentLine = GetCurrentLineToCursor();

			int col = RichTextBoxInput.SelectionStart;
			this.cursorPositionBeforeDropDown = col;

			FollowSet fs = null;
			try {
				// A failed partial parse only writes the message to the console and opens no
				// combo.
				fs = TextProcessor.PartialParse(currentLine);
			} catch (System.Exception ex) {
				Console.WriteLine(ex.Message);
				return;
			}

			LabelHelp.Text = "Tilladt: " + GetHelpString(fs.ValidDisplayTokens);
            LabelDebug.Text = "Sidste match: " + fs.LastMatchedTokenValue + "(" + fs.LastMatchedRule + ")";
			LabelHelp.Show();

			DataView view = fs.ValidTokenValuesView;
			// With a null view the combo keeps its previous data source.
			if (view != null) {
				ComboBoxCompletion.DataSource = view;
				ComboBoxCompletion.DisplayMember = "Text";
			}
			string lastMatch = fs.LastMatchedTokenValue;
			// Must run before the Select below, because it reads the caret position.
			WordPostion wordPos = GetWordAfterLastMatch(currentLine, lastMatch, 0);
			this.wordPositionBeforeDropDown = wordPos;

			// Moves the caret to the start of the partial word so the combo appears there. E.g.
			// caret 10 and word "ab" give 8.
			RichTextBoxInput.Select(col - wordPos.Word.Length, 0);
			FocusCompletionCombo(GetCurrentTextBoxPosition(), wordPos.Word.Trim());
		}

		/// <summary>
		/// Joins the tokens with ", ". E.g. ["A","B"] gives "A, B"; an empty array gives ""; null
		/// gives a message that no options were found.
		/// </summary>
		internal string GetHelpString(String[] tokenList)
		{
			System.Text.StringBuilder buildString = new System.Text.StringBuilder();
			if (tokenList != null) {
				int iIx = 0;
				int tmpmax = tokenList.Length;
				for (iIx = 0; iIx < tmpmax; iIx++) {
					buildString.Append(tokenList[iIx]);
					if (iIx < tokenList.Length - 1) {
						buildString.Append(", ");
					}
				}
			} else {
				buildString.Append("Ingen valgmuligheder fundet - der er en fejl på linien.");
			}

			return buildString.ToString();
		}

		private void FocusCompletionCombo(Point p, String initialText)
		{
			ComboBoxCompletion.Location = p;
			// Clears any earlier selection, opens the list and brings the combo above the text box
			// before taking focus.
			ComboBoxCompletion.SelectedIndex = -1;
			ComboBoxCompletion.Show();
		    ComboBoxCompletion.DroppedDown = true;

			ComboBoxCompletion.BringToFront();
			ComboBoxCompletion.Focus();

            int iIx = 0;
            int iMax = initialText.Length;
            // Feeds the already-typed word through AppendComboText one character at a time, so
            // filtering and selection match what was typed.
            for (iIx = 0; iIx < iMax; iIx++)
            {
                AppendComboText(ComboBoxCompletion, initialText[iIx]);
            }
		}

		private void ReturnControlFromCombo(String input, String extraChar)
		{
			DataView view = null;
			if (ComboBoxCompletion.DataSource is DataView) {
				view = (DataView)ComboBoxCompletion.DataSource;
				// Clears the filter so the next completion starts with every row.
				view.RowFilter = null;
			}
			
			ComboBoxCompletion.Hide();

			if (input != null) {
				int writePos = wordPositionBeforeDropDown.Column;

				if (wordPositionBeforeDropDown.Word.Length > 0) {
					int wordLen = wordPositionBeforeDropDown.Word.Length;
					// Removes the saved partial word, clamped to the text end, and then inserts
					// the choice there. E.g. "D ab", word "ab" at 2, input "Karies" with Tab gives
					// "D Karies " with the caret at 9.
					wordLen = Math.Min(RichTextBoxInput.Text.Length - writePos, wordLen);
					RichTextBoxInput.Text = RichTextBoxInput.Text.Remove(writePos, wordLen);
				}
				InsertTextAtPosition(input + extraChar, writePos);
			} else {
				RichTextBoxInput.Select(this.cursorPositionBeforeDropDown, 0);
			}
			LabelHelp.Hide();
			RichTextBoxInput.Focus();

		}

        internal void ReturnFromFormFindKlassID(String strBegreb)
        {
            // Inserts at the caret and returns focus to the box.
            this.InsertTextAtPosition(strBegreb, RichTextBoxInput.SelectionStart);
            RichTextBoxInput.Focus();
        }

        #region EventHandlers
		private void TimerColorize_Tick(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Recolors the whole text only when changes were flagged, then clears the flag.
			if (IsUncolorizedChanges) {
				SyntaxColorizeLine();
				IsUncolorizedChanges = false;
			}
		}			
		#endregion
		
		#endregion
		
		#region public methods

		public void ShowConcepts() 
		{
			if (this.ShowConceptsClicked != null) this.ShowConceptsClicked(this, null);
		}

		public void ShowPhrases()
		{
			if (this.ShowPhrasesClicked != null) this.ShowPhrasesClicked(this, null);
		}

		public bool IsNote()
		{
			// True when the text, after trimming white space, begins with an apostrophe.
			return (this.InputText.Trim().StartsWith("'"));
		}

		private String _InvisibleLinePrefix = null;

		public string InvisibleLinePrefix
		{
			get {
				// A null value reads back as "".
				if (_InvisibleLinePrefix == null) return "";
				return _InvisibleLinePrefix;
			}
			set { _InvisibleLinePrefix = value; }
		}

		public string InputText
		{
			get {
				String text = RichTextBoxInput.Text;
				// Repeats the replace, because one pass leaves pairs behind. E.g. "a\n\n\nb"
				// becomes "a\n\nb" and then "a\nb".
				while (text.Contains("\n\n")) {
				    text = text.Replace("\n\n", "\n");
				}

			    return text;
			}

			set	{
				// Writes the raw text; blank lines are collapsed only when read.
				RichTextBoxInput.Text = value;
			}
		}

		public int MaxLength
		{
			get {
				return RichTextBoxInput.MaxLength;
			}
			set {
				int iLen = value;
				// Values above MAX_LENGTH are capped at 65535.
				iLen = iLen > MAX_LENGTH ? MAX_LENGTH : iLen;
				RichTextBoxInput.MaxLength = iLen;
			}
		}

		public void SetFocusInInputBox()
		{
			RichTextBoxInput.Select(); 
		}
		#endregion
	}
}
