/*
 * Owner-drawn combo box. Each DataRowView item is drawn in the color and font that KeywordManager
 * maps to the row's "Type" column, with its "Text" column as the label. When the list is empty and
 * nothing is typed, any DataView row filter is cleared so the full list shows again.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Journal.Parser;

namespace PrireRel.CybeTor.Journal.UI.InputField.Control
{
	internal class CompletionComboBox : PrireRel.Controls.ComboBox
	{
		public CompletionComboBox() : base()
		{
            base.DrawMode = DrawMode.OwnerDrawFixed;
		}

		private const int WM_KEYDOWN = 0x0100;

		public override bool PreProcessMessage(ref Message msg)
		{
			// Masking with Keys.KeyCode strips the modifier bits, so Shift+Tab also counts as Tab.
			Keys keyData = (Keys)(msg.WParam.ToInt32() & (int)Keys.KeyCode);

			// Returning false on a Tab key-down skips the base preprocessing. Both comparisons are
			// always evaluated because the operator is a non-short-circuit '&'.
			if (msg.Msg == WM_KEYDOWN & keyData == Keys.Tab)
			{
				return false;
			}

			// refresh be clearing filter
			if (this.DataSource != null && this.DataSource is DataView)
			{
				DataView dw = (DataView) this.DataSource;
                // Only when no items remain and the text is empty: dropping the filter restores
                // every row of the view.
                if (this.Items.Count == 0 && this.Text.Length == 0)
				{
					dw.RowFilter = null;
				}
			}

			return base.PreProcessMessage(ref msg);
		}

		public override int SelectedIndex
		{
		    get { return base.SelectedIndex; }
		    set
			{
		        // Assignments are ignored while nothing is selected (-1) and whenever the new
		        // value is 0. For example, setting 3 while the index is -1 leaves it at -1.
		        if (base.SelectedIndex != -1 && value != 0)
		            base.SelectedIndex = value;
		    }
		}

		protected override void OnDrawItem(DrawItemEventArgs e) 
		{
			int xPos = e.Bounds.Left;

		    Color itemColor = new Color();
		    Color textColor = new Color();
		    Font itemFont = null;

			int yPos = e.Bounds.Top;

			try
		    {
		        // Returning here also skips the base call at the end, because the return is inside
		        // the try.
		        if (e.Index == -1)
		            return;

		        if (!(Items[e.Index] is DataRowView))
		        {
		            base.OnDrawItem (e);
		            return;
		        }

		        int selected = 1;
		        DataRowView drv = (DataRowView) Items[e.Index];
		        string DisplayMember = drv["Text"].ToString();
		        string Type = drv["Type"].ToString();

		        // Item color map
		            textColor = (Color) KeywordManager.itemColorMap[Type];
		        itemFont = (Font)KeywordManager.itemFontMap[Type];

		        // color
		        if (selected != 0)
		        {
					e.DrawBackground();
					e.DrawFocusRectangle();
		            itemColor = textColor;
		        }
                else
		        {
		            itemColor = SystemColors.GrayText;
		        }
		        // color
		        using (SolidBrush textBrush = new SolidBrush(itemColor))
		            e.Graphics.DrawString(DisplayMember, itemFont, textBrush, xPos, yPos);
		    }
            catch
		    {
		        // The fallback uses an 8-point Verdana font in the item's fore color at the same
		        // position.
		        using (Font fallbackFont = new Font("Verdana", 8, FontStyle.Regular))
		        using (SolidBrush fallbackBrush = new SolidBrush(e.ForeColor))
		            e.Graphics.DrawString("?", fallbackFont, fallbackBrush, xPos, yPos);
		    }

            // The base call runs after the custom drawing, including after the fallback.
            base.OnDrawItem(e);
		}
	}
}
