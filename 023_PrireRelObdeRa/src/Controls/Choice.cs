/*
 * A user control that shows up to four check boxes in a flow panel and treats them as one answer,
 * exposed as a nullable choices value (yes, no, dontknow, other) through Value and the Choice1 to
 * Choice4 flags. Checking one box clears the others in checkedChanged, which then raises
 * ValueChanged. Each box is shown only while its label has non-blank text, so setting a label to
 * blank hides that option.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Controls
{
	public class Choice : UserControl
	{
		/// <summary>
		/// Boxes 1 to 4 map in order to yes, no, dontknow and other in both the Value getter and
		/// setter.
		/// </summary>
		private CheckBox checkBoxChoice1;
		private CheckBox checkBoxChoice2;
		private CheckBox checkBoxChoice3;
		private CheckBox checkBoxChoice4;
		private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel1;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
	
		public Choice()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			// Hides boxes whose designer text is blank, so box 4, whose text is a single space,
			// starts hidden.
			reCalcVisibility();
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			// Passing true also invalidates the panel's child check boxes, so they redraw whenever
			// this control paints.
			flowLayoutPanel1.Invalidate(flowLayoutPanel1.ClientRectangle, true);
		}

		/// <summary>
		/// A box is visible only if its text has a non-whitespace character: "Ja" shows, while " "
		/// or "" hides. Runs at construction, at control creation and after every label change.
		/// </summary>
		private void reCalcVisibility() {
			this.checkBoxChoice1.Visible = this.checkBoxChoice1.Text.Trim().Length > 0;
			this.checkBoxChoice2.Visible = this.checkBoxChoice2.Text.Trim().Length > 0;
			this.checkBoxChoice3.Visible = this.checkBoxChoice3.Text.Trim().Length > 0;
			this.checkBoxChoice4.Visible = this.checkBoxChoice4.Text.Trim().Length > 0;
		}

		protected override void OnCreateControl()
		{
			base.OnCreateControl ();
			// Runs again once the handle exists, after any label values set since construction.
			reCalcVisibility();
		}
		
		protected virtual void OnValueChanged(EventArgs e)
		{
			// ValueChanged is raised only when it has subscribers.
			if (this.ValueChanged != null) {
				this.ValueChanged(this, null);
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if (disposing)
			{
				// Detaches the shared handler before the components are disposed.
				this.checkBoxChoice1.CheckedChanged -= new System.EventHandler(this.checkedChanged);
				this.checkBoxChoice2.CheckedChanged -= new System.EventHandler(this.checkedChanged);
				this.checkBoxChoice3.CheckedChanged -= new System.EventHandler(this.checkedChanged);
				this.checkBoxChoice4.CheckedChanged -= new System.EventHandler(this.checkedChanged);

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
			this.checkBoxChoice1 = new CheckBox();
			this.checkBoxChoice2 = new CheckBox();
			this.checkBoxChoice3 = new CheckBox();
			this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
			this.checkBoxChoice4 = new CheckBox();
			this.flowLayoutPanel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// checkBoxChoice1
			// 
			this.checkBoxChoice1.AutoSize = true;
			this.checkBoxChoice1.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxChoice1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxChoice1.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxChoice1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxChoice1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxChoice1.Location = new System.Drawing.Point(0, 0);
			this.checkBoxChoice1.Margin = new System.Windows.Forms.Padding(0);
			this.checkBoxChoice1.Name = "checkBoxChoice1";
			this.checkBoxChoice1.Size = new System.Drawing.Size(33, 16);
			this.checkBoxChoice1.TabIndex = 0;
			this.checkBoxChoice1.Text = "Ja";
			this.checkBoxChoice1.UseVisualStyleBackColor = false;
			this.checkBoxChoice1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxChoice1.CheckedChanged += new System.EventHandler(this.checkedChanged);
			// 
			// checkBoxChoice2
			// 
			this.checkBoxChoice2.AutoSize = true;
			this.checkBoxChoice2.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxChoice2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxChoice2.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxChoice2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxChoice2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxChoice2.Location = new System.Drawing.Point(33, 0);
			this.checkBoxChoice2.Margin = new System.Windows.Forms.Padding(0);
			this.checkBoxChoice2.Name = "checkBoxChoice2";
			this.checkBoxChoice2.Size = new System.Drawing.Size(38, 16);
			this.checkBoxChoice2.TabIndex = 1;
			this.checkBoxChoice2.Text = "Nej";
			this.checkBoxChoice2.UseVisualStyleBackColor = false;
			this.checkBoxChoice2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxChoice2.CheckedChanged += new System.EventHandler(this.checkedChanged);
			// 
			// checkBoxChoice3
			// 
			this.checkBoxChoice3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.checkBoxChoice3.AutoSize = true;
			this.checkBoxChoice3.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxChoice3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxChoice3.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxChoice3.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxChoice3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxChoice3.Location = new System.Drawing.Point(71, 0);
			this.checkBoxChoice3.Margin = new System.Windows.Forms.Padding(0);
			this.checkBoxChoice3.Name = "checkBoxChoice3";
			this.checkBoxChoice3.Size = new System.Drawing.Size(70, 16);
			this.checkBoxChoice3.TabIndex = 2;
			this.checkBoxChoice3.Text = "Ved ikke";
			this.checkBoxChoice3.UseVisualStyleBackColor = false;
			this.checkBoxChoice3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxChoice3.CheckedChanged += new System.EventHandler(this.checkedChanged);
			// 
			// flowLayoutPanel1
			// 
			this.flowLayoutPanel1.Controls.Add(this.checkBoxChoice1);
			this.flowLayoutPanel1.Controls.Add(this.checkBoxChoice2);
			this.flowLayoutPanel1.Controls.Add(this.checkBoxChoice3);
			this.flowLayoutPanel1.Controls.Add(this.checkBoxChoice4);
			this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
			this.flowLayoutPanel1.Name = "flowLayoutPanel1";
			this.flowLayoutPanel1.Size = new System.Drawing.Size(166, 16);
			this.flowLayoutPanel1.TabIndex = 3;
			// 
			// checkBoxChoice4
			// 
			this.checkBoxChoice4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.checkBoxChoice4.AutoSize = true;
			this.checkBoxChoice4.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxChoice4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxChoice4.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxChoice4.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxChoice4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxChoice4.Location = new System.Drawing.Point(141, 0);
			this.checkBoxChoice4.Margin = new System.Windows.Forms.Padding(0);
			this.checkBoxChoice4.Name = "checkBoxChoice4";
			this.checkBoxChoice4.Size = new System.Drawing.Size(25, 16);
			this.checkBoxChoice4.TabIndex = 3;
			this.checkBoxChoice4.Text = " ";
			this.checkBoxChoice4.UseVisualStyleBackColor = false;
			this.checkBoxChoice4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxChoice4.CheckedChanged += new System.EventHandler(this.checkedChanged);
			// 
			// Choice
			// 
			this.AutoSize = true;
			this.Controls.Add(this.flowLayoutPanel1);
			this.Name = "Choice";
			this.Size = new System.Drawing.Size(166, 16);
			this.flowLayoutPanel1.ResumeLayout(false);
			this.flowLayoutPanel1.PerformLayout();
			this.ResumeLayout(false);

		}
	
		#endregion

		/// <summary>
		/// Raised by checkedChanged on every box toggle and by the Value setter.
		/// </summary>
		public event System.EventHandler ValueChanged;

		public System.Nullable<choices> Value {
			get {
				// If more than one box is checked, the lowest-numbered one decides, and null means
				// none is checked.
				if (this.checkBoxChoice1.Checked || this.checkBoxChoice2.Checked || this.checkBoxChoice3.Checked || this.checkBoxChoice4.Checked)
				{
					if (this.checkBoxChoice1.Checked)
						return PrireRel.ObdeRa.Framework.choices.yes;
					else if (this.checkBoxChoice2.Checked)
						return PrireRel.ObdeRa.Framework.choices.no;
					else if (this.checkBoxChoice3.Checked)
						return PrireRel.ObdeRa.Framework.choices.dontknow;
					else if (this.checkBoxChoice4.Checked)
						return PrireRel.ObdeRa.Framework.choices.other;
				}
				return null;
			}
			set {
				// Null unchecks all four boxes, and each uncheck goes through checkedChanged. A
				// non-null value only checks its own box, so clearing the other boxes depends on
				// that box raising CheckedChanged into checkedChanged.
				if (value == null)
					this.checkBoxChoice1.Checked = this.checkBoxChoice2.Checked = this.checkBoxChoice3.Checked = this.checkBoxChoice4.Checked = false;
				else if (value == PrireRel.ObdeRa.Framework.choices.no)
					this.checkBoxChoice2.Checked = true;
				else if (value == PrireRel.ObdeRa.Framework.choices.yes)
					this.checkBoxChoice1.Checked = true;
				else if (value == PrireRel.ObdeRa.Framework.choices.dontknow)
					this.checkBoxChoice3.Checked = true;
				else if (value == PrireRel.ObdeRa.Framework.choices.other)
					this.checkBoxChoice4.Checked = true;
				// Raised after every assignment, even if nothing changed.
				OnValueChanged(EventArgs.Empty);
			}
		}
        
		[Description("the text by the first checkbox.")]
		[NotifyParentProperty(true)]
		[RefreshProperties(RefreshProperties.Repaint)]
		public string Choice1Label {
			get {
				return this.checkBoxChoice1.Text;
			}
			set {
				this.checkBoxChoice1.Text = value;
				// Visibility is recomputed after each label change; a blank label hides the box
				// but leaves its Checked state unchanged.
				reCalcVisibility();
			}
		}
        
		[Description("the text by the second checkbox.")]
		[NotifyParentProperty(true)]
		[RefreshProperties(RefreshProperties.Repaint)]
		public string Choice2Label {
			get {
				return this.checkBoxChoice2.Text;
			}
			set {
				this.checkBoxChoice2.Text = value;
				reCalcVisibility();
			}
		}
        
		[Description("the text by the third checkbox.")]
		[NotifyParentProperty(true)]
		[RefreshProperties(RefreshProperties.Repaint)]
		public string Choice3Label {
			get {
				return this.checkBoxChoice3.Text;
			}
			set {
				this.checkBoxChoice3.Text = value;
				reCalcVisibility();
			}
		}
        
		[Description("the text by the fourth checkbox.")]
		[NotifyParentProperty(true)]
		[RefreshProperties(RefreshProperties.Repaint)]
		public string Choice4Label {
			get {
				return this.checkBoxChoice4.Text;
			}
			set {
				this.checkBoxChoice4.Text = value;
				reCalcVisibility();
			}
		}

		/// <summary>
		/// Enforces that at most one box is checked, which makes the boxes act like radio buttons
		/// that can also all be cleared.
		/// </summary>
		private void checkedChanged(object sender, System.EventArgs e)
		{
			// Detaching first stops the programmatic unchecking below from re-entering this method
			// for each cleared box.
			this.checkBoxChoice1.CheckedChanged -= new System.EventHandler(this.checkedChanged);
			this.checkBoxChoice2.CheckedChanged -= new System.EventHandler(this.checkedChanged);
			this.checkBoxChoice3.CheckedChanged -= new System.EventHandler(this.checkedChanged);
			this.checkBoxChoice4.CheckedChanged -= new System.EventHandler(this.checkedChanged);
			// Unchecking a box matches no branch, so only ValueChanged fires, and Value then
			// becomes null.
			if (sender.Equals(this.checkBoxChoice1) && this.checkBoxChoice1.Checked)
			{
				this.checkBoxChoice2.Checked = false;
				this.checkBoxChoice3.Checked = false;
				this.checkBoxChoice4.Checked = false;
			}
			else if (sender.Equals(this.checkBoxChoice2) && this.checkBoxChoice2.Checked)
			{
				this.checkBoxChoice1.Checked = false;
				this.checkBoxChoice3.Checked = false;
				this.checkBoxChoice4.Checked = false;
			}
			else if (sender.Equals(this.checkBoxChoice3) && this.checkBoxChoice3.Checked)
			{
				this.checkBoxChoice1.Checked = false;
				this.checkBoxChoice2.Checked = false;
				this.checkBoxChoice4.Checked = false;
			}
			else if (sender.Equals(this.checkBoxChoice4) && this.checkBoxChoice4.Checked)
			{
				this.checkBoxChoice1.Checked = false;
				this.checkBoxChoice2.Checked = false;
				this.checkBoxChoice3.Checked = false;
			}
			// The event fires while the handlers are still detached, so if a subscriber sets Value
			// here, the other boxes are not cleared.
			OnValueChanged(EventArgs.Empty);
			// Re-attached in the same order they were detached, so each box keeps exactly one
			// subscription to this handler.
			this.checkBoxChoice1.CheckedChanged += new System.EventHandler(this.checkedChanged);
			this.checkBoxChoice2.CheckedChanged += new System.EventHandler(this.checkedChanged);
			this.checkBoxChoice3.CheckedChanged += new System.EventHandler(this.checkedChanged);
			this.checkBoxChoice4.CheckedChanged += new System.EventHandler(this.checkedChanged);
		}

		/// <summary>
		/// Hidden from the property grid and not serialized; only Value and the labels hold
		/// designer state.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Choice1
		{
			get
			{
				return this.Value == PrireRel.ObdeRa.Framework.choices.yes;
			}
			set
			{
                // True selects yes. False clears the answer only when yes is the current answer,
                // so Choice1 = false while Value is no leaves no selected.
                if (value)
                    this.Value = choices.yes;
                else if (this.Choice1)
                    this.Value = null;
            }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Choice2
		{
			get
			{
                return this.Value == PrireRel.ObdeRa.Framework.choices.no;
			}
			set
			{
                // Same pattern for no: false clears only if no is the current answer.
                if (value)
                    this.Value = choices.no;
                else if (this.Choice2)
                    this.Value = null;
            }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Choice3
		{
			get
			{
				return this.Value == PrireRel.ObdeRa.Framework.choices.dontknow;
			}
			set
			{
                // Same pattern for dontknow.
                if (value)
                    this.Value = choices.dontknow;
                else if (this.Choice3)
                    this.Value = null;
            }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Choice4
		{
			get
			{
				return this.Value == PrireRel.ObdeRa.Framework.choices.other;
			}
			set
			{
                // Same pattern for other: false clears only if other is the current answer.
                if (value)
                    this.Value = choices.other;
                else if (this.Choice4)
                    this.Value = null;
            }
		}
	}
}
