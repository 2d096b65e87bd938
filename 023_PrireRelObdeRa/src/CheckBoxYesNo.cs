/*
 * A yes/no input made of two check boxes that behave like a pair of radio buttons. Checking one
 * clears the other, and unchecking the checked one leaves both clear, which reads as undetermined.
 * The constructor hooks both boxes to one handler, which keeps them exclusive and raises
 * ValueChanged. Value, NullableValue and NullableBoolean are three views of the same two Checked
 * flags, so writing any of them goes through the boxes.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for CheckBoxYesNo.
	/// </summary>
	public class CheckBoxYesNo : UserControl
	{
		public event EventHandler ValueChanged;

		public CheckBoxYesNo()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// Both boxes share one handler, which tells them apart by sender.
			this.radioButtonYes.CheckedChanged += new EventHandler(checkedChanged);
			this.radioButtonNo.CheckedChanged += new EventHandler(checkedChanged);
		}

		public Framework.choices Value
		{
			get
			{
				// Neither box checked means no answer yet; if both were checked, Yes wins below.
				if (!(radioButtonYes.Checked | radioButtonNo.Checked)) 
					return Framework.choices.undetermined;

				if (this.radioButtonYes.Checked)
					return Framework.choices.yes;
				else
					return Framework.choices.no;
			}
			set
			{
				// Undetermined clears both boxes, while yes or no only checks its own box and
				// leaves clearing the other to checkedChanged. Any other choice leaves the boxes
				// unchanged, but ValueChanged is still raised.
				if (value == Framework.choices.undetermined)			
					this.radioButtonYes.Checked = this.radioButtonNo.Checked = false;
							
				if (value == Framework.choices.no)
					this.radioButtonNo.Checked = true;

				if (value == Framework.choices.yes)
					this.radioButtonYes.Checked = true;

				OnValueChanged(EventArgs.Empty);
			}
		}

		public bool? NullableBoolean 
		{
			get 
			{
				// Maps null to null, yes to true and every other choice to false; NullableValue's
				// getter only yields yes, no or null.
				if (this.NullableValue == null) 
					return null;
				else if (this.NullableValue == Framework.choices.yes)
					return true;
				else
					return false;
			}
			set 
			{
				if (value == null)
					this.NullableValue = null;
				else
				{
					if ((bool)value)
						this.NullableValue = Framework.choices.yes;
					else
						this.NullableValue = Framework.choices.no;
				}
			}
		}

		public Framework.choices? NullableValue
		{
			get
			{
				if (!(radioButtonYes.Checked | radioButtonNo.Checked)) 
					return null;

				if (this.radioButtonYes.Checked)
					return Framework.choices.yes;
				else
					return Framework.choices.no;
			}
			set
			{
				if (value == null)			
					this.radioButtonYes.Checked = this.radioButtonNo.Checked = false;
							
				else if (value == Framework.choices.no)
					this.radioButtonNo.Checked = true;

				else if ( value == Framework.choices.yes)
					this.radioButtonYes.Checked = true;

				OnValueChanged(EventArgs.Empty);
			}
		}

		private bool _boolUseMorFarLables = false;
		public bool UseMorFarLabels
		{
			get { return _boolUseMorFarLables; }
			set {
				_boolUseMorFarLables = value;
				// Only the captions change: the Yes box still reports yes whatever its label says.
				if (_boolUseMorFarLables)
				{
					this.radioButtonYes.Text = "Mor";
					this.radioButtonNo.Text = "Far";
		
				}
				else
				{
					this.radioButtonYes.Text = "Ja";
					this.radioButtonNo.Text = "Nej";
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
				// A fresh delegate removes the earlier subscription because delegates compare
				// equal by target and method.
				this.radioButtonYes.CheckedChanged -= new EventHandler(checkedChanged);
				this.radioButtonNo.CheckedChanged -= new EventHandler(checkedChanged);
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
			this.radioButtonNo = new PrireRel.ObdeRa.Controls.CheckBox();
			this.radioButtonYes = new PrireRel.ObdeRa.Controls.CheckBox();
			this.SuspendLayout();
			// 
			// radioButtonNo
			// 
			this.radioButtonNo.BackColor = System.Drawing.Color.Transparent;
			this.radioButtonNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.radioButtonNo.Font = new System.Drawing.Font("Verdana", 7F);
			this.radioButtonNo.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.radioButtonNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonNo.Location = new System.Drawing.Point(49, -1);
			this.radioButtonNo.Name = "radioButtonNo";
			this.radioButtonNo.Size = new System.Drawing.Size(40, 24);
			this.radioButtonNo.TabIndex = 1;
			this.radioButtonNo.Text = "Nej";
			this.radioButtonNo.UseVisualStyleBackColor = false;
			this.radioButtonNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// radioButtonYes
			// 
			this.radioButtonYes.BackColor = System.Drawing.Color.Transparent;
			this.radioButtonYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.radioButtonYes.Font = new System.Drawing.Font("Verdana", 7F);
			this.radioButtonYes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.radioButtonYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonYes.Location = new System.Drawing.Point(8, -1);
			this.radioButtonYes.Name = "radioButtonYes";
			this.radioButtonYes.Size = new System.Drawing.Size(40, 24);
			this.radioButtonYes.TabIndex = 0;
			this.radioButtonYes.Text = "Ja";
			this.radioButtonYes.UseVisualStyleBackColor = false;
			this.radioButtonYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// CheckBoxYesNo
			// 
			this.Controls.Add(this.radioButtonNo);
			this.Controls.Add(this.radioButtonYes);
			this.Name = "CheckBoxYesNo";
			this.Size = new System.Drawing.Size(96, 24);
			this.ResumeLayout(false);

		}
		#endregion

		protected virtual void OnValueChanged(EventArgs e)
		{
			if (ValueChanged != null)
				ValueChanged(this, e);
		}

		private PrireRel.ObdeRa.Controls.CheckBox radioButtonYes;
		private PrireRel.ObdeRa.Controls.CheckBox radioButtonNo;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Example: with Yes checked, the user checks No, so sender is No and it is checked; Yes is
		/// cleared and Value becomes no. Unchecking a box matches neither branch, so both can end
		/// up clear.
		/// </summary>
		private void checkedChanged(object sender, EventArgs e)
		{
			// Detached while it writes the other box, so any CheckedChanged those writes raise
			// does not re-enter this handler; reattached at the end.
			this.radioButtonYes.CheckedChanged -= new EventHandler(checkedChanged);
			this.radioButtonNo.CheckedChanged -= new EventHandler(checkedChanged);

			if (sender.Equals(this.radioButtonNo) && this.radioButtonNo.Checked)
				this.radioButtonYes.Checked = false;

			if (sender.Equals(this.radioButtonYes) && this.radioButtonYes.Checked )
				this.radioButtonNo.Checked = false;
		
			OnValueChanged(EventArgs.Empty);

			this.radioButtonYes.CheckedChanged += new EventHandler(checkedChanged);
			this.radioButtonNo.CheckedChanged += new EventHandler(checkedChanged);
		}
	}
}
