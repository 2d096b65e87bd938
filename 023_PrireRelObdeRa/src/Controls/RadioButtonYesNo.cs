/*
 * Maps a Ja/Nej pair of radio buttons onto the three-valued choices type, where undetermined means
 * neither button is checked.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for RadioButtonYesNo.
	/// </summary>
	public class RadioButtonYesNo : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.RadioButton radioButtonYes;
		private System.Windows.Forms.RadioButton radioButtonNo;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// The getter checks for "neither checked" first, then lets Yes win. With Yes checked it
		/// returns yes, with only No checked it returns no, and with neither checked it returns
		/// undetermined.
		/// </summary>
		public PrireRel.ObdeRa.Framework.choices Value
		{
			get
			{
				if (!radioButtonYes.Checked && !radioButtonNo.Checked)
				{
					return PrireRel.ObdeRa.Framework.choices.undetermined;
				}

				if (radioButtonYes.Checked) 
				{
					return PrireRel.ObdeRa.Framework.choices.yes;
				}

				//default
				return PrireRel.ObdeRa.Framework.choices.no;
			}
			// Checking one button clears the other, because both radio buttons share this control
			// as their parent. Undetermined clears both explicitly, and any other value leaves the
			// buttons as they are.
			set
			{
				if (value == PrireRel.ObdeRa.Framework.choices.undetermined)
				{
					radioButtonYes.Checked = radioButtonNo.Checked = false;
				}
				else if (value == PrireRel.ObdeRa.Framework.choices.no)
				{
					radioButtonNo.Checked = true;
				}
				else if (value == PrireRel.ObdeRa.Framework.choices.yes) 
				{
					radioButtonYes.Checked = true;
				}
			}
		}

		public RadioButtonYesNo()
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
			this.radioButtonYes = new System.Windows.Forms.RadioButton();
			this.radioButtonNo = new System.Windows.Forms.RadioButton();
			this.SuspendLayout();
			// 
			// radioButtonYes
			// 
			this.radioButtonYes.Font = new System.Drawing.Font("Verdana", 7);
			this.radioButtonYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonYes.Location = new System.Drawing.Point(8, -1);
			this.radioButtonYes.Name = "radioButtonYes";
			this.radioButtonYes.Size = new System.Drawing.Size(40, 24);
			this.radioButtonYes.TabIndex = 0;
			this.radioButtonYes.Text = "Ja";
			// 
			// radioButtonNo
			// 
			this.radioButtonNo.Font = new System.Drawing.Font("Verdana", 7);
			this.radioButtonNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.radioButtonNo.Location = new System.Drawing.Point(49, -1);
			this.radioButtonNo.Name = "radioButtonNo";
			this.radioButtonNo.Size = new System.Drawing.Size(40, 24);
			this.radioButtonNo.TabIndex = 1;
			this.radioButtonNo.Text = "Nej";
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
	}
}
