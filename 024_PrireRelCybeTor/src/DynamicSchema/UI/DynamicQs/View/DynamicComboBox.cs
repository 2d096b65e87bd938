/*
 * Implements a drop-down answer control that Initialize configures from the properties of a
 * DQAnswer. When a LookupType is given, the list is bound to journal symbols whose ClassId starts
 * with that value. Otherwise the list is built from strings in numbered "Item" properties, with a
 * blank first entry. An optional SortOrder orders either list. GetAnswers returns a Hashtable
 * holding one Answer keyed by SKSCode, with "<NULL>" standing for no selection. SetAnswer reverses
 * this by selecting the matching entry.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.Journal;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	/// <summary>
	/// Summary description for DynamicComboBox.
	/// </summary>
	public class DynamicComboBox : AnswerControlBase
	{
		private PrireRel.Controls.ComboBox comboBox1;
		private string SKSCode;
		private SortOrder _sortOrder;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Orders symbols by Term. The result is multiplied by 1 for Ascending and by -1 otherwise,
		/// which reverses the order.
		/// </summary>
		class JSOComparer : IComparer
		{
			private int sortOrder = 1;
			public JSOComparer(SortOrder so)
			{
				sortOrder = (so == SortOrder.Ascending ? 1 : -1);
			}
	
			public int Compare(object x, object y)
			{
				JournalSymbolObject left = (JournalSymbolObject) x;
				JournalSymbolObject right = (JournalSymbolObject) y;
				return sortOrder * left.Term.CompareTo(right.Term);
			}
		}
		
		public SortOrder SortOrder
		{
			get
			{ 
				return _sortOrder; 
			}
			set
			{
				_sortOrder = value;
			}
		}

		public DynamicComboBox()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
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
			this.comboBox1 = new PrireRel.Controls.ComboBox();
			this.SuspendLayout();
			// 
			// comboBox1
			// 
			this.comboBox1.Dock = DockStyle.Top;
			this.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBox1.Font = new System.Drawing.Font("Verdana", 8F);
			this.comboBox1.Location = new System.Drawing.Point(0, 0);
			this.comboBox1.Name = "comboBox1";
			this.comboBox1.Size = new System.Drawing.Size(524, 21);
			this.comboBox1.TabIndex = 0;
			this.comboBox1.Enter += new System.EventHandler(this.comboBox1_Enter);
			// 
			// DynamicComboBox
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.Controls.Add(this.comboBox1);
			this.Name = "DynamicComboBox";
			this.Size = new System.Drawing.Size(524, 24);
			this.ResumeLayout(false);

		}
		#endregion
		public override void SetTabOrder(ref int index)
		{
			base.SetTabOrder(ref index);
			// The combo box takes the next tab index after the base class has used its own, and
			// the shared counter advances for the controls that follow.
			this.SetTabIndex(this.comboBox1, ref index);
		}

		/// <summary>
		/// Receives the LookupType value, not SKSCode. For example "A1" keeps symbols whose ClassId
		/// text is "A12" but drops "B1".
		/// </summary>
		private void BindData(string skscode)
		{
			ArrayList jsos = new ArrayList(DataManagerFactory.JournalEntryDataManager.Symbols.Values);

			ArrayList selected = new ArrayList();
			
			foreach (JournalSymbolObject jso in jsos)
			{
				if (jso.ClassId.ToString().StartsWith(skscode))
					selected.Add(jso);
			}
			
			if (this.SortOrder != SortOrder.None)
			{
				selected.Sort(new JSOComparer(this.SortOrder));
			}

			// Without a ValueMember, the combo's SelectedValue is the symbol object itself, which
			// GetAnswers relies on.
			this.comboBox1.DataSource = selected;
			this.comboBox1.DisplayMember = "Term";
		}

		public override bool IsInputValid()
		{
			return true;
		}

		public override void Initialize(DQAnswer ans)
		{
			this.comboBox1.SelectedIndexChanged +=new EventHandler(comboBox1_SelectedIndexChanged);
            
			string lookupType = (string) ans.AnswerControlProperties["LookupType"];

			this.SKSCode = ans.SKSCode;

			// The control property is used only when the answer carries no SKSCode.
			if (this.SKSCode == null || this.SKSCode.Length == 0)
				this.SKSCode = (string) ans.AnswerControlProperties["SKSCode"];

			this.SortOrder = SortOrder.None;
			if (ans.AnswerControlProperties.ContainsKey("SortOrder"))
			{
				try
				{
					// A value that does not parse is swallowed, so SortOrder stays None.
					this.SortOrder = (SortOrder)Enum.Parse(typeof(SortOrder), (string) ans.AnswerControlProperties["SortOrder"]);
				}
				catch (Exception)
				{}
			}
			if(ans.AnswerControlProperties["Width"] != null)
			{
				try
				{
					// A width that does not parse is ignored. A valid width is applied to both the
					// combo box and this control.
					int width =int.Parse(  (string)ans.AnswerControlProperties["Width"]);
					this.comboBox1.Width = width;
					this.Width = width;
				}
				catch(Exception)
				{}
			}
				//bind data if lookup type , otherwise use the items list

			if (lookupType != null && lookupType.Trim().Length > 0 ) 
			{
				this.BindData(lookupType);
			}
			else
			{ 
				int itemLength =0;
				foreach (DictionaryEntry de in ans.AnswerControlProperties)
				{
					if (((string)de.Key).StartsWith("Item"))
					{ 
						itemLength += 1; 
					}
				}
			
				if (itemLength > 0)
				{
					string[] items = new string[itemLength];
					foreach (DictionaryEntry de in ans.AnswerControlProperties)
					{
						if (((string)de.Key).StartsWith("Item"))
						{ 
							// The keys must run from Item1 to ItemN, where N is the number of Item
							// keys. For example, Item1 to Item3 fill slots 0 to 2.
							int index = (int.Parse(((string)de.Key).Replace("Item",""))-1);
							items[index] = (string)de.Value;
						}
					}
					ArrayList arry = new ArrayList();
					// The blank entry lets the user choose no value. Ascending sorting puts ""
					// first, and Descending reverses the list so "" ends up last.
					arry.Add("");
					arry.AddRange(items);
					if (this.SortOrder != SortOrder.None)
					{
						arry.Sort();
						if (this.SortOrder == SortOrder.Descending)
							arry.Reverse();
					}
					this.comboBox1.Items.AddRange((string[])arry.ToArray(typeof(string)));
				}

			}
		}
		
		public override Hashtable GetAnswers()
		{
			// SelectedValue is non-null only in the bound case, because without a DataSource the
			// combo reports no SelectedValue.
			if (this.comboBox1.SelectedValue != null)
			{
				JournalSymbolObject jso = (JournalSymbolObject)this.comboBox1.SelectedValue;

				Answer ans = new Answer();
				ans.Key = SKSCode;
				ans.SKSCode = SKSCode;
				ans.Value = jso.ClassId.ToString();
	
				return new Hashtable () {{ans.Key, ans}};
			}
			else
			{
				if (this.comboBox1.SelectedItem != null)
				{
					string selectedItem = this.comboBox1.SelectedItem.ToString();
					return this.GetAnswerHashtable(selectedItem);
				}
				// No selection becomes "", which GetAnswerHashtable turns into "<NULL>".
				return this.GetAnswerHashtable("");
			}
		}

		private Hashtable GetAnswerHashtable(string svalue)
		{
			if (svalue == null || svalue == "")
				svalue = "<NULL>";

			Answer ans = new Answer();
			ans.Key = SKSCode;
			ans.SKSCode = SKSCode;
			ans.Value = svalue;
	
			return new Hashtable () {{ans.Key, ans}};
		}

		public override void SetAnswer(Answer answer)
		{
			string value=(string)answer.Value;
	
			// "<NULL>" is the marker written by GetAnswerHashtable, so it clears the selection.
			if (value.Equals("<NULL>"))
			{
				this.comboBox1.SelectedItem= null;
				return;
			}

			// If nothing matches, the current selection is left unchanged.
			foreach (object item in this.comboBox1.Items)
			{
				if (item is string)
				{
					if (((string)item).Equals(value))
					{
						this.comboBox1.SelectedItem = value;
						return;
					}
				}
				else if (item is PrireRel.Journal.JournalSymbolObject)
				{
					JournalSymbolObject jso = item as PrireRel.Journal.JournalSymbolObject;
					if (jso != null)
					{
						// The answer string is compared with ClassId through value.Equals, unlike
						// GetAnswers, which writes ClassId.ToString().
						if(value.Equals(jso.ClassId))
						{
							this.comboBox1.SelectedItem = jso;
							return;
						}
					}
				}
			}
		}

		private void comboBox1_SelectedIndexChanged(object sender , EventArgs e)
		{
			OnDirtyStateChange();
		}

		private void comboBox1_Enter(object sender, System.EventArgs e)
		{
			// Entering the combo asks the host to focus this control, always passing 0 for both
			// coordinates.
			this.OnRequestFocus(this, 0, 0);
		}
	}
}
