/*
 * Small fixed-size user control that shows an icon picture on the left, a name label in the middle
 * and a counter label on the right. All three are placed by docking inside a one-pixel padding.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls.BitmapEditor {
	public class IconItem : System.Windows.Forms.UserControl {
		private PrireRel.Controls.Label labelIconName;
		private System.Windows.Forms.PictureBox pictureBox;
		private PrireRel.Controls.Label labelCounter;
		private PrireRel.Controls.Panel panel1;

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public IconItem() {
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Image.FromFile reads the picture straight from disk and throws if the path does not
		/// exist or the file is not a readable image.
		/// </summary>
		public IconItem(string iconPath, string label) {
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			labelIconName.Text = label;
			System.Drawing.Image icon = System.Drawing.Image.FromFile(iconPath);
			pictureBox.Image = icon;
		}
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
			// Components are disposed only on explicit disposal, when disposing is true, and not
			// on the finalizer path.
			if(disposing) {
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
		private void InitializeComponent() {
			this.labelIconName = new PrireRel.Controls.Label();
			this.pictureBox = new System.Windows.Forms.PictureBox();
			this.labelCounter = new PrireRel.Controls.Label();
			this.panel1 = new PrireRel.Controls.Panel();
			this.SuspendLayout();

			this.labelIconName.BackColor = System.Drawing.Color.RosyBrown;
			this.labelIconName.Dock = System.Windows.Forms.DockStyle.Fill;
			this.labelIconName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.labelIconName.Location = new System.Drawing.Point(25, 1);
			this.labelIconName.Name = "labelIconName";
			this.labelIconName.Size = new System.Drawing.Size(50, 22);
			this.labelIconName.TabIndex = 0;
			this.labelIconName.Text = "label1";
			this.labelIconName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;

			this.pictureBox.Dock = System.Windows.Forms.DockStyle.Left;
			this.pictureBox.Location = new System.Drawing.Point(1, 1);
			this.pictureBox.Name = "pictureBox";
			this.pictureBox.Size = new System.Drawing.Size(24, 22);
			this.pictureBox.TabIndex = 1;
			this.pictureBox.TabStop = false;

			this.labelCounter.BackColor = System.Drawing.Color.Transparent;
			this.labelCounter.Dock = System.Windows.Forms.DockStyle.Right;
			this.labelCounter.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.labelCounter.Location = new System.Drawing.Point(75, 1);
			this.labelCounter.Name = "labelCounter";
			this.labelCounter.Size = new System.Drawing.Size(24, 22);
			this.labelCounter.TabIndex = 2;
			this.labelCounter.Text = "0";
			this.labelCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;

			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(25, 1);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(50, 22);
			this.panel1.TabIndex = 3;
			
			this.Controls.Add(this.labelIconName);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.labelCounter);
			this.Controls.Add(this.pictureBox);
			this.DockPadding.All = 1;
			this.Name = "ctrlIconItem";
			this.Size = new System.Drawing.Size(100, 24);
			this.ResumeLayout(false);
		}
		#endregion 
	}
}
