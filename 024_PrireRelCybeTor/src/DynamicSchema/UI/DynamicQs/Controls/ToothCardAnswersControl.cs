/*
 * Turns a tooth grid definition into a row of text boxes, and turns their contents into one stored
 * answer and back. Initialize reads the SKS code, rule, cell width and jaw from the answer
 * properties and rebuilds the cells. GetAnswers packs the filled cells into a single value under
 * the SKS code, and SetAnswer unpacks such a value into the matching cells. IsInputValid,
 * GetAnswers and SetTabOrder walk the same cells list, so they see no cells until Initialize has
 * run.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System;
	using System.Collections;
	using System.Windows.Forms;
	using PrireRel.CybeTor.Controls;
	using PrireRel.CybeTor.DynamicSchema.BM;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers;

	/// <summary>
	/// Answer control of a tooth grid row: one cell per tooth of the jaw set in RowType (both jaws
	/// when it is None), teeth in the order they are seen from the front. The answer value holds
	/// the filled cells as "tooth:value" pairs joined by "|", the same form as the check box group.
	/// </summary>
	public class ToothCardAnswersControl : AnswerControlBase
	{
		/// <summary>
		/// The array order is the left-to-right cell order. Each number becomes a cell's Tag and
		/// tooltip and the key of its pair in the answer.
		/// </summary>
		private static readonly int[] UpperJawTeeth = { 18, 17, 16, 15, 14, 13, 12, 11, 21, 22, 23, 24, 25, 26, 27, 28 };
		private static readonly int[] LowerJawTeeth = { 48, 47, 46, 45, 44, 43, 42, 41, 31, 32, 33, 34, 35, 36, 37, 38 };

		private string SKSCode = "";
		private ToothGridValidators ValidationRule = ToothGridValidators.None;
		private int cellWidth = 24;
		private ArrayList cells = new ArrayList();

		public ToothCardAnswersControl()
		{
			this.Height = 22;
		}

		public override void Initialize(DQAnswer ans)
		{
			if (ans.AnswerControlProperties["SKSCode"] != null)
			{
				this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
				ans.SKSCode = this.SKSCode;
			}

			if (ans.AnswerControlProperties["ValidationRules"] != null)
			{
				try
				{
					// A value that does not parse as a member leaves the rule at None instead of
					// failing the load.
					this.ValidationRule = (ToothGridValidators)Enum.Parse(typeof(ToothGridValidators), ans.AnswerControlProperties["ValidationRules"].ToString());
				}
				catch (Exception) { }
			}

			if (ans.AnswerControlProperties["CellWidth"] != null)
			{
				try
				{
					// A non-numeric width is ignored and the 24 pixel default stays.
					this.cellWidth = int.Parse(ans.AnswerControlProperties["CellWidth"].ToString());
				}
				catch (Exception) { }
			}

			ToothGridRowType rowType = ToothGridRowType.None;
			if (ans.AnswerControlProperties["RowType"] != null)
			{
				try
				{
					rowType = (ToothGridRowType)Enum.Parse(typeof(ToothGridRowType), ans.AnswerControlProperties["RowType"].ToString());
				}
				catch (Exception) { }
			}

			ArrayList teeth = new ArrayList();
			// Both tests pass for None, so an unset or unparsable RowType gives 32 cells, upper
			// jaw first.
			if (rowType != ToothGridRowType.LowerJaw)
				teeth.AddRange(UpperJawTeeth);
			if (rowType != ToothGridRowType.UpperJaw)
				teeth.AddRange(LowerJawTeeth);

			// Clearing both lists lets Initialize run again without leaving the old cells behind.
			this.Controls.Clear();
			cells.Clear();
			int locationX = 0;
			foreach (int tooth in teeth)
			{
				TextBox cell = new TextBox();
				cell.Tag = tooth.ToString();
				cell.Width = cellWidth;
				cell.Left = locationX;
				cell.Top = 0;
				// Cells are read-only while IsDesignMode is set, so nothing can be typed into them
				// in the designer.
				cell.ReadOnly = IsDesignMode;
				new ToolTip().SetToolTip(cell, tooth.ToString());
				cell.TextChanged += new EventHandler(cell_TextChanged);
				cells.Add(cell);
				this.Controls.Add(cell);
				locationX += cellWidth;
			}
			// The control is exactly as wide as its cells; for example, 32 cells of 24 pixels give
			// 768.
			this.Width = locationX;
			if (cells.Count > 0)
				this.Height = ((TextBox)cells[0]).Height;
		}

		private void cell_TextChanged(object sender, EventArgs e)
		{
			OnDirtyStateChange();
		}

		public override Hashtable GetAnswers()
		{
			ArrayList values = new ArrayList();
			foreach (TextBox cell in cells)
			{
				// Empty cells are left out, so with A in tooth 18 and B in tooth 11 the value is
				// 18:A|11:B.
				if (cell.Text.Length > 0)
					values.Add(string.Format("{0}:{1}", cell.Tag, cell.Text));
			}
			Answer ans = new Answer();
			ans.Key = SKSCode;
			ans.SKSCode = SKSCode;
			ans.Value = string.Join("|", (string[])values.ToArray(typeof(string)));
			return new Hashtable { { ans.Key, ans } };
		}

		public override void SetAnswer(Answer answer)
		{
			// Only an answer whose SKS code matches this row is applied. Cells not named in the
			// value keep their current text.
			if (!SKSCode.Equals(answer.SKSCode))
				return;

			string s = answer.Value as string;
			if (s == null || s.Length == 0)
				return;

			foreach (string pair in s.Split('|'))
			{
				// A pair without a colon is skipped. All text after the first colon, further
				// colons included, becomes the cell's value.
				int colon = pair.IndexOf(':');
				if (colon < 0)
					continue;
				string tooth = pair.Substring(0, colon);
				foreach (TextBox cell in cells)
				{
					if (tooth.Equals(cell.Tag))
						cell.Text = pair.Substring(colon + 1);
				}
			}
		}

		/// <summary>
		/// Every filled cell must pass the rule; LastError holds the rule's message for the first
		/// cell that does not.
		/// </summary>
		public override bool IsInputValid()
		{
			LastError = String.Empty;
			ValidationMethod vm = ValidationMethod.Undefined;
			switch (this.ValidationRule)
			{
				// None returns at once, so no cell is checked.
				case ToothGridValidators.None: return true;
				case ToothGridValidators.Numeric: vm = ValidationMethod.Integer; break;
				case ToothGridValidators.Email: vm = ValidationMethod.Email; break;
				case ToothGridValidators.ToothName: vm = ValidationMethod.ToothLocation; break;
			}
			foreach (TextBox cell in cells)
			{
				if (cell.Text.Length > 0 && !PrireRel.CybeTor.Controls.Validators.IsValid(cell.Text, vm))
				{
					LastError = PrireRel.CybeTor.Controls.Validators.GetErrorMessage(vm);
					return false;
				}
			}
			return true;
		}

		public override void SetTabOrder(ref Int32 index)
		{
			// The base numbering comes first, then each cell takes the next index in left-to-right
			// order.
			base.SetTabOrder(ref index);
			foreach (TextBox cell in cells)
			{
				SetTabIndex(cell, ref index);
			}
		}
	}
}
