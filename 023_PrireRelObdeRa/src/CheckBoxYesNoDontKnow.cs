/*
 * A three-way answer (yes, no, don't know) made of three check boxes kept mutually exclusive.
 * Checking one clears the other two, and unchecking the checked one leaves all clear, which reads
 * as undetermined. All three boxes feed one handler that enforces this and raises ValueChanged.
 * The Value setter writes a single box and relies on that handler to clear the rest.
 * UseMorFarLabels swaps only the three captions.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for CheckBoxYesNoDontKnow.
	/// </summary>
	public class CheckBoxYesNoDontKnow : UserControl
	{
		public event EventHandler ValueChanged;

		protected virtual void OnValueChanged(EventArgs e)
		{
			if (ValueChanged != null)
				ValueChanged(this, e);
		}

		public Framework.choices Value
		{
			get
			{
				// The boxes are tested in the order yes, no, don't know, so the first checked one
				// wins if more than one were set; none checked gives undetermined.
				if (this.radioButtonYes.Checked)
					return Framework.choices.yes;
				else if (this.radioButtonNo.Checked)
					return Framework.choices.no;
				else if (this.radioButtonDontKnow.Checked)
					return Framework.choices.dontknow;
				else
					return Framework.choices.undetermined;
			}
			set
			{
				// Only undetermined clears boxes directly; the other cases check one box and leave
				// the rest to checkedChanged. A value that matches no case changes nothing but
				// still raises ValueChanged.
				switch( value )
				{
					case Framework.choices.undetermined:
					{
						this.radioButtonNo.Checked = false;
						this.radioButtonYes.Checked = false;
						this.radioButtonDontKnow.Checked = false;
						break;
					}
					case Framework.choices.yes:
						this.radioButtonYes.Checked = true;
						break;
		
					case Framework.choices.no:
						this.radioButtonNo.Checked = true;
						break;
				
					case Framework.choices.dontknow:
						this.radioButtonDontKnow.Checked = true;
						break;
				}
				OnValueChanged(EventArgs.Empty);
			}
		}

		public CheckBoxYesNoDontKnow()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// One handler serves all three boxes and tells them apart by sender.
			this.radioButtonYes.CheckedChanged += new EventHandler(checkedChanged);
			this.radioButtonNo.CheckedChanged += new EventHandler(checkedChanged);
			this.radioButtonDontKnow.CheckedChanged += new EventHandler(checkedChanged);
		}

		private bool _boolUseMorFarLables = false;
		public bool UseMorFarLabels
		{
			get { return _boolUseMorFarLables; }
			set {
				_boolUseMorFarLables = value;
				if (_boolUseMorFarLables)
				{
					this.radioButtonYes.Text = "Mor";
					this.radioButtonNo.Text = "Far";
					this.radioButtonDontKnow.Text = "Irrelevant";
				}
				else
				{
					this.radioButtonYes.Text = "Ja";
					this.radioButtonNo.Text = "Nej";
					this.radioButtonDontKnow.Text = "Ved ikke";
				}
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				// Detaches the shared handler; a new delegate matches the old one by target and
				// method.
				this.radioButtonYes.CheckedChanged -= new EventHandler(checkedChanged);
				this.radioButtonNo.CheckedChanged -= new EventHandler(checkedChanged);
				this.radioButtonDontKnow.CheckedChanged -= new EventHandler(checkedChanged);
				if (components != null) 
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
			this.radioButtonYes = new PrireRel.ObdeRa.Controls.CheckBox();
			this.radioButtonNo = new PrireRel.ObdeRa.Controls.CheckBox();
			this.radioButtonDontKnow = new PrireRel.ObdeRa.Controls.CheckBox();
			this.SuspendLayout();
			// 
			// radioButtonYes
			// 
			this.radioButtonYes.Font = new System.Drawing.Font("Verdana", 7F);
			this.radioButtonYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonYes.Location = new System.Drawing.Point(8, -1);
			this.radioButtonYes.Name = "radioButtonYes";
			this.radioButtonYes.Size = new System.Drawing.Size(40, 24);
			this.radioButtonYes.TabIndex = 0;
			this.radioButtonYes.Text = "Ja";
			// 
			// radioButtonNo
			// 
			this.radioButtonNo.Font = new System.Drawing.Font("Verdana", 7F);
			this.radioButtonNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonNo.Location = new System.Drawing.Point(49, -1);
			this.radioButtonNo.Name = "radioButtonNo";
			this.radioButtonNo.Size = new System.Drawing.Size(40, 24);
			this.radioButtonNo.TabIndex = 1;
			this.radioButtonNo.Text = "Nej";
			// 
			// radioButtonDontKnow
			// 
			this.radioButtonDontKnow.Font = new System.Drawing.Font("Verdana", 7F);
			this.radioButtonDontKnow.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonDontKnow.Location = new System.Drawing.Point(98, 0);
			this.radioButtonDontKnow.Name = "radioButtonDontKnow";
			this.radioButtonDontKnow.Size = new System.Drawing.Size(64, 24);
			this.radioButtonDontKnow.TabIndex = 2;
			this.radioButtonDontKnow.Text = "Ved ikke";
			// 
			// CheckBoxYesNoDontKnow
			// 
			this.Controls.Add(this.radioButtonDontKnow);
			this.Controls.Add(this.radioButtonNo);
			this.Controls.Add(this.radioButtonYes);
			this.Name = "CheckBoxYesNoDontKnow";
			this.Size = new System.Drawing.Size(160, 24);
			this.ResumeLayout(false);

		}
		#endregion

		private PrireRel.ObdeRa.Controls.CheckBox radioButtonYes;
		private PrireRel.ObdeRa.Controls.CheckBox radioButtonNo;
		private PrireRel.ObdeRa.Controls.CheckBox radioButtonDontKnow;
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Example: with Yes checked, the user checks Ved ikke, so sender is radioButtonDontKnow
		/// and it is checked; Yes and No are cleared and Value becomes dontknow. An unchecking
		/// event matches no branch, so all boxes may end up clear.
		/// </summary>
		private void checkedChanged(object sender, EventArgs e)
		{
			// Unhooked while clearing the other boxes, so those writes cannot re-enter this
			// handler; rehooked only after ValueChanged is raised.
			this.radioButtonYes.CheckedChanged -= new EventHandler(checkedChanged);
			this.radioButtonNo.CheckedChanged -= new EventHandler(checkedChanged);
			this.radioButtonDontKnow.CheckedChanged -= new EventHandler(checkedChanged);

			if (sender.Equals(this.radioButtonNo) && this.radioButtonNo.Checked)
			{
				this.radioButtonYes.Checked = false;
				this.radioButtonDontKnow.Checked = false;
			}

			if (sender.Equals(this.radioButtonYes) && this.radioButtonYes.Checked )
			{
				this.radioButtonNo.Checked = false;
				this.radioButtonDontKnow.Checked = false;
			}

			if (sender.Equals(this.radioButtonDontKnow) && this.radioButtonDontKnow.Checked )
			{
				this.radioButtonYes.Checked = false;
				this.radioButtonNo.Checked = false;
			}


			OnValueChanged(EventArgs.Empty);
			this.radioButtonYes.CheckedChanged += new EventHandler(checkedChanged);
			this.radioButtonNo.CheckedChanged += new EventHandler(checkedChanged);
			this.radioButtonDontKnow.CheckedChanged += new EventHandler(checkedChanged);
		}
	}
}
