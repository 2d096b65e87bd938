/*
 * Shows a row of check boxes built from a DQAnswer's property table and converts their states to
 * and from a single Answer. Initialize must run first: it sets SKSCode and the validation rule,
 * then creates one box per numbered "SKS" key, laid out left to right in panelButtons. GetAnswers
 * packs each box's Tag and checked state into one "code:True|code:False" string, and SetAnswer
 * parses that same format back. IsInputValid counts checked boxes against the rule. Toggling a box
 * raises DirtyStateChanged, and entering one raises RequestFocus.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;

	using PrireRel.Controls;

	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;

	public class CheckBoxesGroup : AnswerControlBase, ICustomAnswerControl
	{
		/// <summary>
		/// Set in Initialize from the ValidationRules property. IsInputValid handles None,
		/// OneOrMore and OnlyOne and throws for any other value.
		/// </summary>
		private RadioValidators ValidationRule;
		private string _SKSCode;

		private PrireRel.Controls.Panel panelButtons;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		
		public CheckBoxesGroup()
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
			this.panelButtons = new PrireRel.Controls.Panel();
			this.SuspendLayout();
			// 
			// panelButtons
			// 
			this.panelButtons.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelButtons.Location = new System.Drawing.Point(0, 0);
			this.panelButtons.Name = "panelButtons";
			this.panelButtons.Size = new System.Drawing.Size(460, 22);
			this.panelButtons.TabIndex = 0;
			// 
			// CheckBoxesGroup
			// 
			this.Controls.Add(this.panelButtons);
			this.Name = "CheckBoxesGroup";
			this.Size = new System.Drawing.Size(460, 22);
			this.ResumeLayout(false);

		}
		#endregion


		public override bool IsInputValid()
		{
			// Cleared first so that a message from an earlier failed check does not survive a
			// passing one.
			LastError = String.Empty;
			if(ValidationRule == RadioValidators.None)
				return true;
		
			int checkedItems = 0;
			foreach (Control c in panelButtons.Controls)
			{
				if(c.GetType().IsAssignableFrom(typeof(CheckBoxEx)))
				{
					if(((CheckBoxEx)c).Checked)
						checkedItems++;
				}
			}
		
			if(ValidationRule == RadioValidators.OneOrMore)
			{
				if(checkedItems == 0)
					LastError = "At least one item should be selected" ;
			    
				return checkedItems >= 1;
			}
		
		
			if(ValidationRule == RadioValidators.OnlyOne)
			{
				if(checkedItems != 1)
					LastError = "One item should be selected" ;
			    
				return checkedItems == 1;
			}

			throw new Exception("Unsupported validation rule " + ValidationRule.ToString());
		}

		public override Hashtable GetAnswers()
		{
			Hashtable a = new Hashtable();
			System.Collections.ArrayList valuesArray = new System.Collections.ArrayList();
			foreach (Control c in panelButtons.Controls)
			{
				if(c.GetType().IsAssignableFrom(typeof(CheckBoxEx)))
				{
					CheckBoxEx rb = (CheckBoxEx)c;
					string skscode = (string)rb.Tag;
					valuesArray.Add(string.Format("{0}:{1}", skscode, rb.Checked));
				}
			}
			Answer ans = new Answer();
			ans.Key = SKSCode;
			ans.SKSCode = SKSCode;
			// If boxes are tagged A and B and only B is checked, Value becomes "A:False|B:True".
			// With no boxes, Value is an empty string.
			ans.Value = string.Join("|",(string[])valuesArray.ToArray(typeof(string)));

			a[ans.Key] = ans;
			return a;
		}

		public override void SetAnswer(Answer answer)
		{       
			// Answers for another code are ignored. SKSCode must already be set by Initialize,
			// because calling Equals on a null SKSCode throws.
			if(!SKSCode.Equals(answer.SKSCode))       
				return ;

			string s = (string)answer.Value;
			
			// An empty value leaves every box as it was rather than unchecking them all.
			if(s.Length == 0)
				return;

			string[] checkboxes = s.Split(new Char[]{'|'});

			Hashtable ht = new Hashtable();
			for(int i=0; i< checkboxes.Length; i++)
			{   
				try
				{
					string idxvalue = checkboxes[i];

					// Splitting at the last colon lets a code itself contain colons: "X:Y:True"
					// gives key "X:Y" and value "True". A piece with no colon or a non-boolean
					// value is written to the console and skipped.
					string key = idxvalue.Substring(0, idxvalue.LastIndexOf(":"));
					string val = idxvalue.Substring(idxvalue.LastIndexOf(":") + 1);

					ht[key] = bool.Parse(val);
				}
				catch(Exception e)
				{
					Console.Write(e);
				}
			}

			foreach (Control c in panelButtons.Controls)
			{
				if(c.GetType().IsAssignableFrom(typeof(CheckBoxEx)))
				{
					CheckBoxEx rb = (CheckBoxEx)c;
					string skscode = (string)rb.Tag;
					// A box whose code is missing from the stored string is unchecked.
					bool value = ht[skscode] != null && (bool)ht[skscode];
					rb.Checked = value;
				}
			}
		}

		public override void SetTabOrder(ref int index)
		{
			base.SetTabOrder(ref index);

			foreach (Control c in panelButtons.Controls)
			{
				if(c.GetType().IsAssignableFrom(typeof(CheckBoxEx)))
				{
					CheckBoxEx rb = (CheckBoxEx)c;		 
					SetTabIndex(rb, ref index);
				}
			}
		}

		public override void Initialize(DQAnswer ans)
		{
			// The count includes the "SKSCode" key when it is present, so the loop below may look
			// up one index past the last box. That lookup returns null and adds nothing.
			int radioboxes = 0;
			foreach (DictionaryEntry de in ans.AnswerControlProperties)
			{
				if(((string)de.Key).StartsWith("SKS"))
					radioboxes++;
			}

			if(ans.AnswerControlProperties["SKSCode"] != null)
			{
				try
				{
					this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
					ans.SKSCode = this.SKSCode;
				}
				catch(Exception e) {}
			}
			else
			{
				this.SKSCode = ans.SKSCode;
			}

			
			if(ans.AnswerControlProperties["ValidationRules"] != null)
			{
				try
				{
					// A value that is not a RadioValidators name leaves ValidationRule unchanged,
					// which for a new control is the enum's default.
					this.ValidationRule = (RadioValidators)Enum.Parse(typeof(RadioValidators),(string)ans.AnswerControlProperties["ValidationRules"]);
				}
				catch(Exception e) {}
			}
			else
			{
				ValidationRule = RadioValidators.None;
			}

			      
			object oWidth = ans.AnswerControlProperties["Width"];
			// A Width property replaces the computed row width. A non-numeric value makes
			// int.Parse throw out of Initialize.
			int forcedControlWidth = oWidth == null ? 0 : int.Parse((string)oWidth);

			int locationX = 4;
			for(int i=1;i < radioboxes+1; i++)
			{
				// Keys are numbered with two digits (SKS01, SKS02 and so on), and boxes are placed
				// in that order.
				string skscode = (string)ans.AnswerControlProperties["SKS" + i.ToString("00")];
				object o = ans.AnswerControlProperties["showLabels"];
				// Labels are shown unless showLabels is present and parses as false.
				bool labels = (o == null) || bool.Parse((string)o);
				
				object ofw = ans.AnswerControlProperties["fixedWidth"];
				int fixedWidth = ofw == null ? 0 : int.Parse((string)ofw) ;

				bool value = false;
				if(skscode != null)
				{
					AddRadioButton(skscode, labels, value, fixedWidth, ref locationX);
				}
			}

			if(forcedControlWidth > 0)
			{
				this.Width = forcedControlWidth;
			}
			else
			{
				// By now locationX has advanced past the last box and its 4-pixel gap, so the
				// control is as wide as the row plus that trailing gap.
				this.Width = locationX;
			}
		}


		/// <summary>
		/// Places one box at locationX and advances it by the box width plus 4; starting at 4, a
		/// 50-pixel box moves locationX to 58. A labelled box is sized to its measured text plus 30
		/// pixels. A positive fixedWidth overrides both that size and the 20-pixel default. The Tag
		/// holds the code that GetAnswers and SetAnswer use to match the box.
		/// </summary>
		private void AddRadioButton(string skscode, bool labels, bool value, int fixedWidth, ref int locationX)
		{
			CheckBoxEx cb = new CheckBoxEx();
			cb.Width = 20;
			cb.Height = 18;
			
			if(labels)
			{
				cb.Text = skscode;
				Graphics g = cb.CreateGraphics();
				cb.Width = (int)g.MeasureString(skscode, cb.Font).Width +30;
				g.Dispose();
			}
				
			cb.Tag = skscode;
			cb.Checked = value;
			if(fixedWidth > 0)
				cb.Width = fixedWidth;

			cb.Left = locationX;

			locationX = locationX + cb.Width + 4;

			cb.CheckedChanged += new System.EventHandler(this.rb_CheckedChanged);
			cb.Enter += new System.EventHandler(this.rb_Enter);

			panelButtons.Controls.Add(cb);	
		}

		private void rb_CheckedChanged(object sender, System.EventArgs e)
		{
			OnDirtyStateChange();
		}

		public string SKSCode
		{
			set
			{
				this._SKSCode = value;
			}
			get
			{
				return this._SKSCode;
			}
		}

		private void rb_Enter(object sender, System.EventArgs e)
		{
			OnRequestFocus((Control)sender, 0, 0);
		}
		private class CheckBoxEx : PrireRel.Controls.CheckBox
		{
		}
	}
}
