/*
 * Frames a QuestionsPanel inside a bordered, padded panel. The question panel is docked to the
 * top, and its SksCodesCollection is restored from the resource file when the control is
 * constructed.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;

	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;

	public class ctrlDynamicSchema : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Internal, so other classes in this assembly reach the panel directly; this class adds no
		/// members of its own for it.
		/// </summary>
		internal  QuestionsPanel			questionsPanel1;
		private PrireRel.Controls.Panel panel2;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ctrlDynamicSchema()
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDynamicSchema));
			this.panel2 = new PrireRel.Controls.Panel();
			this.questionsPanel1 = new PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.QuestionsPanel();
			this.panel2.SuspendLayout();
			this.SuspendLayout();
			this.panel2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel2.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel2.Controls.Add(this.questionsPanel1);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel2.Location = new System.Drawing.Point(0, 0);
			this.panel2.Name = "panel2";
			this.panel2.Padding = new System.Windows.Forms.Padding(2);
			this.panel2.Size = new System.Drawing.Size(896, 600);
			this.panel2.TabIndex = 1;
			this.questionsPanel1.AutoScroll = true;
			this.questionsPanel1.AutoScrollMargin = new System.Drawing.Size(5, 0);
			this.questionsPanel1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.questionsPanel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.questionsPanel1.IsDesignMode = false;
			this.questionsPanel1.Location = new System.Drawing.Point(2, 2);
			this.questionsPanel1.Name = "questionsPanel1";
			this.questionsPanel1.ScrollPanel = null;
			this.questionsPanel1.Size = new System.Drawing.Size(892, 604);
			this.questionsPanel1.SksCodesCollection = ((System.Collections.ArrayList)(resources.GetObject("questionsPanel1.SksCodesCollection")));
			this.questionsPanel1.TabIndex = 0;
			this.Controls.Add(this.panel2);
			this.Name = "ctrlDynamicSchema";
			this.Size = new System.Drawing.Size(896, 600);
			this.panel2.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
