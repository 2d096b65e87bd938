/*
 * Defines a small Windows Forms control with a read-only text box and an image showing a hand
 * cursor beside it, plus a UI-process class that only sets a function ID and name. The layout is
 * built once in InitializeComponent, called from the constructor. The image anchors top-right
 * while the text box anchors left and right, so widening the control widens only the text field.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Clinic.UI.ClinicSelector
{
	public class ClinicSelectorControl : UserControl
	{
		public ClinicSelectorControl() {
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}


		#region Designer generated code

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			ComponentResourceManager resources = new ComponentResourceManager(typeof(ClinicSelectorControl));
			this.PictureBoxClinic = new System.Windows.Forms.PictureBox();
			this.TextBoxClinic = new PrireRel.Controls.TextBox();
			((System.ComponentModel.ISupportInitialize)(this.PictureBoxClinic)).BeginInit();
			this.SuspendLayout();
			// 
			// PictureBoxClinic
			// 
			this.PictureBoxClinic.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
			this.PictureBoxClinic.Cursor = Cursors.Hand;
			this.PictureBoxClinic.Image = ((Image)(resources.GetObject("PictureBoxClinic.Image")));
			this.PictureBoxClinic.Location = new System.Drawing.Point(110, 4);
			this.PictureBoxClinic.Name = "PictureBoxClinic";
			this.PictureBoxClinic.Size = new System.Drawing.Size(24, 22);
			this.PictureBoxClinic.TabIndex = 41;
			this.PictureBoxClinic.TabStop = false;
			// 
			// TextBoxClinic
			// 
			this.TextBoxClinic.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right)));
			this.TextBoxClinic.BackColor = Color.White;
			this.TextBoxClinic.Font = new System.Drawing.Font("Verdana", 8F);
			this.TextBoxClinic.ForeColor = SystemColors.WindowText;
			this.TextBoxClinic.Location = new System.Drawing.Point(8, 5);
			this.TextBoxClinic.Name = "TextBoxClinic";
			this.TextBoxClinic.ReadOnly = true;
			this.TextBoxClinic.Size = new System.Drawing.Size(95, 20);
			this.TextBoxClinic.TabIndex = 40;
			// 
			// ClinicSelectorControl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.Controls.Add(this.PictureBoxClinic);
			this.Controls.Add(this.TextBoxClinic);
			this.Name = "ClinicSelectorControl";
			this.Size = new System.Drawing.Size(138, 31);
			((System.ComponentModel.ISupportInitialize)(this.PictureBoxClinic)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion

		#region Designer Variables

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private IContainer components;

		internal PictureBox PictureBoxClinic;
		private PrireRel.Controls.TextBox TextBoxClinic;
		#endregion
	}

	public class ClinicSelectorUIP : BlankContextUIPBase
	{
		/// <summary>
		/// Constructor
		/// </summary>
		public ClinicSelectorUIP() {
			FunctionID = "M1";
			FunctionName = "Clinic Selector";
		}
	}

}
