/*
 * Shows a grid whose rows are labelled from rn, with every cell locked at first, under a header of
 * date, documenter and decider labels, a close button and a hidden approve button. setAnatomiIds
 * fills the grid by unlocking the cells for each given anatomy id and writing its tooth name at
 * index 0. ButtonClose removes the control from its parent, and buttonApprove raises
 * controlApprove.
 */
using System;
using System.Collections;
using PrireRel.Controls;
using PrireRel.Journal;

namespace PrireRel.CybeTor.Journal.UI.TraumaSchemaOld
{
	public class ctrlTraumaConsultationOld : System.Windows.Forms.UserControl
	{
		internal Grid Grid1;
		internal Button ButtonClose;
		internal System.Windows.Forms.Panel Panel1;
		internal System.Windows.Forms.Panel Panel2;
		internal Label LabelDecidedByHdr;
		internal Label LabelDocumentedByHdr;
		internal Label LabelDateHdr;
		internal System.Windows.Forms.Label LabelDate;
		internal Label LabelDocumentedBy;
		internal PrireRel.Controls.GUIWatcher guiWatcher1;
		internal PrireRel.Controls.Button buttonApprove;
		internal Label LabelDecidedBy;

		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Labels passed to InitGrid; the first is empty, so the finding labels sit at indexes 1 to
		/// 8, the range that setAnatomiIds unlocks.
		/// </summary>
		private string[] rn = new string[] {
												"",
												"Røntgen",
												"Ømhed ved tryk",
												"Ømhed ved percussion",
												"Vitalitet (el/chlorætyl/guttaperka)",
												"Farve (normal - gul - rød - grå)",
												"Løsning (1*-3*)",
												"Resorption (let/udtalt/total)",
												"Ændret roddannelse"
											};
		private string[] klassIds = new string[] {
													"TMTDBC001",
													"TMTDBC002",
													"TMTDBC003",
													"TMTDBC004",
													"TMTDBC005",
													"TMTDBC006",
													"TMTDBC007",
													"TMTDBC008"	};
		private System.Collections.ArrayList anatomiIds;

		public ctrlTraumaConsultationOld()
		{
			InitializeComponent();
			Init();
			TSCDO = null;
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.Grid1 = new PrireRel.Controls.Grid();
			this.ButtonClose = new PrireRel.Controls.Button();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.Panel2 = new System.Windows.Forms.Panel();
			this.buttonApprove = new PrireRel.Controls.Button();
			this.LabelDecidedBy = new PrireRel.Controls.Label();
			this.LabelDocumentedBy = new PrireRel.Controls.Label();
			this.LabelDate = new System.Windows.Forms.Label();
			this.LabelDecidedByHdr = new PrireRel.Controls.Label();
			this.LabelDocumentedByHdr = new PrireRel.Controls.Label();
			this.LabelDateHdr = new PrireRel.Controls.Label();
			this.guiWatcher1 = new PrireRel.Controls.GUIWatcher(this.components);
			this.Panel1.SuspendLayout();
			this.Panel2.SuspendLayout();
			this.SuspendLayout();
			// 
			// Grid1
			// 
			this.Grid1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Grid1.Location = new System.Drawing.Point(0, 40);
			this.Grid1.Name = "Grid1";
			this.guiWatcher1.SetNotifyOnChange(this.Grid1, true);
			this.Grid1.Size = new System.Drawing.Size(838, 206);
			this.Grid1.TabIndex = 0;
			this.Grid1.ValueAlignment = System.Windows.Forms.HorizontalAlignment.Left;
			// 
			// ButtonClose
			// 
			this.ButtonClose.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
				| System.Windows.Forms.AnchorStyles.Right)));
			this.ButtonClose.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.None;
			this.ButtonClose.Location = new System.Drawing.Point(804, 8);
			this.ButtonClose.Name = "ButtonClose";
			this.ButtonClose.Size = new System.Drawing.Size(24, 20);
			this.ButtonClose.TabIndex = 1;
			this.ButtonClose.Text = "X";
			this.ButtonClose.Click += new System.EventHandler(this.ButtonClose_Click);
			// 
			// Panel1
			// 
			this.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Panel1.Controls.Add(this.Grid1);
			this.Panel1.Controls.Add(this.Panel2);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(840, 248);
			this.Panel1.TabIndex = 2;
			// 
			// Panel2
			// 
			this.Panel2.Controls.Add(this.buttonApprove);
			this.Panel2.Controls.Add(this.LabelDecidedBy);
			this.Panel2.Controls.Add(this.LabelDocumentedBy);
			this.Panel2.Controls.Add(this.LabelDate);
			this.Panel2.Controls.Add(this.LabelDecidedByHdr);
			this.Panel2.Controls.Add(this.LabelDocumentedByHdr);
			this.Panel2.Controls.Add(this.LabelDateHdr);
			this.Panel2.Controls.Add(this.ButtonClose);
			this.Panel2.Dock = System.Windows.Forms.DockStyle.Top;
			this.Panel2.Location = new System.Drawing.Point(0, 0);
			this.Panel2.Name = "Panel2";
			this.Panel2.Size = new System.Drawing.Size(838, 40);
			this.Panel2.TabIndex = 2;
			// 
			// buttonApprove
			// 
			this.buttonApprove.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
				| System.Windows.Forms.AnchorStyles.Right)));
			this.buttonApprove.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonApprove.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonApprove.Location = new System.Drawing.Point(712, 8);
			this.buttonApprove.Name = "buttonApprove";
			this.buttonApprove.Size = new System.Drawing.Size(88, 20);
			this.buttonApprove.TabIndex = 8;
			this.buttonApprove.Text = "Godkend";
			this.buttonApprove.Visible = false;
			this.buttonApprove.Click += new System.EventHandler(this.buttonApprove_Click);
			// 
			// LabelDecidedBy
			// 
			this.LabelDecidedBy.BackColor = System.Drawing.Color.Transparent;
			this.LabelDecidedBy.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelDecidedBy.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelDecidedBy.Location = new System.Drawing.Point(536, 8);
			this.LabelDecidedBy.Name = "LabelDecidedBy";
			this.LabelDecidedBy.Size = new System.Drawing.Size(152, 24);
			this.LabelDecidedBy.TabIndex = 7;
			// 
			// LabelDocumentedBy
			// 
			this.LabelDocumentedBy.BackColor = System.Drawing.Color.Transparent;
			this.LabelDocumentedBy.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelDocumentedBy.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelDocumentedBy.Location = new System.Drawing.Point(312, 8);
			this.LabelDocumentedBy.Name = "LabelDocumentedBy";
			this.LabelDocumentedBy.Size = new System.Drawing.Size(136, 24);
			this.LabelDocumentedBy.TabIndex = 6;
			// 
			// LabelDate
			// 
			this.LabelDate.Location = new System.Drawing.Point(48, 8);
			this.LabelDate.Name = "LabelDate";
			this.LabelDate.Size = new System.Drawing.Size(144, 23);
			this.LabelDate.TabIndex = 5;
			// 
			// LabelDecidedByHdr
			// 
			this.LabelDecidedByHdr.BackColor = System.Drawing.Color.Transparent;
			this.LabelDecidedByHdr.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelDecidedByHdr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelDecidedByHdr.Location = new System.Drawing.Point(456, 8);
			this.LabelDecidedByHdr.Name = "LabelDecidedByHdr";
			this.LabelDecidedByHdr.Size = new System.Drawing.Size(80, 24);
			this.LabelDecidedByHdr.TabIndex = 4;
			this.LabelDecidedByHdr.Text = "Besluttet af:";
			// 
			// LabelDocumentedByHdr
			// 
			this.LabelDocumentedByHdr.BackColor = System.Drawing.Color.Transparent;
			this.LabelDocumentedByHdr.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelDocumentedByHdr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelDocumentedByHdr.Location = new System.Drawing.Point(208, 8);
			this.LabelDocumentedByHdr.Name = "LabelDocumentedByHdr";
			this.LabelDocumentedByHdr.Size = new System.Drawing.Size(104, 24);
			this.LabelDocumentedByHdr.TabIndex = 3;
			this.LabelDocumentedByHdr.Text = "Dokumenteret af:";
			// 
			// LabelDateHdr
			// 
			this.LabelDateHdr.BackColor = System.Drawing.Color.Transparent;
			this.LabelDateHdr.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelDateHdr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.LabelDateHdr.Location = new System.Drawing.Point(8, 8);
			this.LabelDateHdr.Name = "LabelDateHdr";
			this.LabelDateHdr.Size = new System.Drawing.Size(40, 24);
			this.LabelDateHdr.TabIndex = 2;
			this.LabelDateHdr.Text = "Dato:";
			// 
			// ctrlTraumaConsultationOld
			// 
			this.Controls.Add(this.Panel1);
			this.Name = "ctrlTraumaConsultationOld";
			this.Size = new System.Drawing.Size(840, 248);
			this.Panel1.ResumeLayout(false);
			this.Panel2.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		#region private void Init()
		private void Init()
		{
			// 9 rækker
			Grid1.InitGrid(13, rn);
			// Indexes 0 to 12 match the 13 given to InitGrid, so every column starts locked and
			// only setAnatomiIds opens cells.
			for (int i= 0; i <=12; i++)
				Grid1.LockColumn(i);	
			// Style

			Grid1.Style = Grid.Styles.Images;
		}
		#endregion

		public PrireRel.CybeTor.Journal.BM.TraumaSchemaControlDataObject TSCDO;

		#region Anatomi ids
		public void setAnatomiIds(System.Collections.ArrayList ids)
		{
			anatomiIds = ids;
			// For id i, cells (i, 1) to (i, 8) are unlocked, 8 being rn.Length - 1, and cell (i,
			// 0) gets the tooth name; each entry must be a boxed int or the cast throws
			// InvalidCastException.
			for (int i=0; i <= ids.Count - 1; i++)
			{
				for (int j = 1; j <= rn.Length - 1; j++)
					Grid1.UnLockCell(i, j);
				Grid1.GetCell(i, 0).Value = JournalHelper.CalcToothNameFromAnatomiId((int)anatomiIds[i]);
			}
		}
		#endregion

		private void ButtonClose_Click(object sender, System.EventArgs e)
		{
			// Parent must be set, or this throws NullReferenceException.
			this.Parent.Controls.Remove(this);
		}

		public event System.EventHandler controlApprove;

		private void buttonApprove_Click(object sender, System.EventArgs e)
		{
			// With no subscribers the click does nothing.
			if (controlApprove != null)
			{
				controlApprove(this, e);
			}
		}

	}
}
