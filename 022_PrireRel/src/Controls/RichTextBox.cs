/*
 * Adds three things to the standard rich text box: a scroll to the bottom through the Win32
 * SendMessage call, an append that colours only the text it adds, and toggles that flip bold,
 * italic or underline on the current selection. AppendText notes the text length before appending,
 * selects exactly the new span to colour it, then leaves the caret at the end with nothing
 * selected. Each toggle builds a new selection font from the old family and size, with one style
 * bit flipped.
 */
using System;
using System.Runtime.InteropServices;

namespace PrireRel.Controls
{
            public class RichTextBox:System.Windows.Forms.RichTextBox
            {
              // WinAPI declarations
            private const int WM_VSCROLL = 277;  // vertical scroll
            /// <summary>
            /// Sent as wParam of WM_VSCROLL, this asks the control to move its vertical scroll
            /// position to the end; lParam stays 0 because no scroll bar control is the sender.
            /// </summary>
            private const int SB_BOTTOM = 7;     // scroll to bottom

            [DllImport("user32.dll", EntryPoint = "SendMessage")]
            private static extern IntPtr SendMessage(IntPtr window, int message, int wparam, int lparam);

            // scroll to bottom method
            public void ScrollToBottom()
            {
                // Reading Handle creates the window handle if it does not exist yet, so this can
                // be called before the control is shown.
                SendMessage(this.Handle, WM_VSCROLL, SB_BOTTOM, 0);
            }


                public void AppendText(string Text, System.Drawing.Color Color)
                {           
                    // Make sure that Text is selectable
                    bool bVisible = this.HideSelection;
                    // Records whether HideSelection was changed here, so that only a value this
                    // method changed gets set back at the end.
                    bool bMadeVisible = false;
                    if (!bVisible)
                    {
                        this.HideSelection = true;
                        bMadeVisible = true;
                    }

                    // Append text at the end
                    int iStartPos = this.TextLength;
                    // iStartPos is the length before appending, so the new text starts there: with
                    // "abc" present and "de" appended, the span from 3 with length 2 is coloured.
                    base.AppendText(Text);	// Base class
           
                    // Select text to change color
                    this.SelectionStart = iStartPos;
                    // Only the appended characters get the colour; earlier text keeps its own
                    // colour.
                    this.SelectionLength = Text.Length;

                    // Set text color
                    this.SelectionColor = Color;

                    // Deselect
                    this.SelectionLength = 0;
                    // Collapses the selection to the end so the caret sits after the appended text
                    // and nothing stays highlighted.
                    this.SelectionStart = this.TextLength;

                    if (bMadeVisible)
                        this.HideSelection = bVisible;
                }   // AppendText()

                public void ToggleBold()
                {
                    // Tricky: will show mixed fonts as one
                    if (this.SelectionFont != null)
                    {
                        // SelectionFont is null when the selection mixes fonts, and then this
                        // toggle does nothing.
                        System.Drawing.Font selectionFont; 
                        selectionFont = this.SelectionFont;
                        // XOR flips only the Bold bit and keeps the other styles: Italic ^ Bold
                        // gives Bold|Italic, and Bold|Italic ^ Bold gives Italic again.
                        System.Drawing.FontStyle fs = this.SelectionFont.Style ^ System.Drawing.FontStyle.Bold;
                        this.SelectionFont = new System.Drawing.Font(selectionFont.FontFamily, selectionFont.Size, fs);
                    }
                }

                public void ToggleItalic()
                {
                    // Tricky: will show mixed fonts as one
                    if (this.SelectionFont != null)
                    {
                        System.Drawing.Font selectionFont; 
                        selectionFont = this.SelectionFont;
                        // Same flip as in ToggleBold, on the Italic bit only.
                        System.Drawing.FontStyle fs = this.SelectionFont.Style ^ System.Drawing.FontStyle.Italic;
                        this.SelectionFont = new System.Drawing.Font(selectionFont.FontFamily, selectionFont.Size, fs);
                    }
                }

                public void ToggleUnderline()
                {
                    // Tricky: will show mixed fonts as one
                    if (this.SelectionFont != null)
                    {
                        System.Drawing.Font selectionFont; 
                        selectionFont = this.SelectionFont;
                        // Same flip, on the Underline bit only; bold and italic on the selection
                        // are kept.
                        System.Drawing.FontStyle fs = this.SelectionFont.Style ^ System.Drawing.FontStyle.Underline;
                        this.SelectionFont = new System.Drawing.Font(selectionFont.FontFamily, selectionFont.Size, fs);
                    }
                }
            }
}
