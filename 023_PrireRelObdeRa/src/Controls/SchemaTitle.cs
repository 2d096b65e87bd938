/*
 * Shows one centered title line: a UserControl whose only child is a bordered label that fills it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Controls 
{

	public class SchemaTitle : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Internal, so code in this assembly can set the title text, which the designer leaves as
		/// a placeholder.
		/// </summary>
		internal PrireRel.Controls.Label labelTitle;
		private System.ComponentModel.Container components = null;

		public SchemaTitle()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Disposes only the component container here; the label is disposed by the base class
			// as a child control.
			if( disposing ) {
				if (components != null) {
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
			this.labelTitle = new PrireRel.Controls.Label();
			this.SuspendLayout();
			// 
			// labelTitle
			// 
			this.labelTitle.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
			this.labelTitle.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			this.labelTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.labelTitle.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelTitle.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.labelTitle.Location = new System.Drawing.Point(0, 0);
			this.labelTitle.Margin = new System.Windows.Forms.Padding(0);
			this.labelTitle.Name = "labelTitle";
			this.labelTitle.Size = new System.Drawing.Size(680, 16);
			this.labelTitle.TabIndex = 19;
			this.labelTitle.Text = "<write title here>";
			this.labelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// SchemaTitle
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.labelTitle);
			this.Name = "SchemaTitle";
			this.Size = new System.Drawing.Size(680, 16);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
