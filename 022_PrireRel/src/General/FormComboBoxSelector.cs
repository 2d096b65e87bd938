/*
 * Dialog that asks the user to pick one value from a combo box, with a description label on top
 * and OK/Cancel buttons along the bottom. The caller fills the box through Combo, sets the label
 * through Description, shows the dialog and then reads DialogResult and the selection. The OK and
 * Cancel buttons set the result through their DialogResult settings. The key handlers give Enter
 * in the combo box the OK result and Escape the Cancel result. A static accessor lazily builds one
 * shared instance, which callers can reuse instead of building a new form.
 */
namespace PrireRel.General
{
	using System;
	using System.Drawing;
	using System.ComponentModel;
	using System.Windows.Forms;
	using PrireRel.Controls;

	/// <summary>
	/// Dialog for selecting a value in a combo box.
	/// </summary>
    public class FormComboBoxSelector : System.Windows.Forms.Form
    {
        internal System.Windows.Forms.Panel Panel4;
        internal System.Windows.Forms.Panel Panel5;
        internal PrireRel.Controls.Button ButtonCancel;
        internal PrireRel.Controls.Button ButtonOK;
        internal PrireRel.Controls.Label LabelDescription;
        internal PrireRel.Controls.ComboBox ComboBoxSelector;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public FormComboBoxSelector()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Makes the combo box the first control to get input, so an Enter keypress reaches
            // ComboBoxSelector_KeyDown.
            ComboBoxSelector.Select();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(FormComboBoxSelector));
			this.Panel4 = new System.Windows.Forms.Panel();
			this.ButtonCancel = new PrireRel.Controls.Button();
			this.ButtonOK = new PrireRel.Controls.Button();
			this.Panel5 = new System.Windows.Forms.Panel();
			this.LabelDescription = new PrireRel.Controls.Label();
			this.ComboBoxSelector = new PrireRel.Controls.ComboBox();
			this.Panel4.SuspendLayout();
			this.Panel5.SuspendLayout();
			this.SuspendLayout();
			// 
			// Panel4
			// 
			this.Panel4.Controls.Add(this.ButtonCancel);
			this.Panel4.Controls.Add(this.ButtonOK);
			this.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.Panel4.Location = new System.Drawing.Point(0, 85);
			this.Panel4.Name = "Panel4";
			this.Panel4.Size = new System.Drawing.Size(250, 32);
			this.Panel4.TabIndex = 3;
			// 
			// ButtonCancel
			// 
			this.ButtonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.ButtonCancel.Location = new System.Drawing.Point(168, 6);
			this.ButtonCancel.Name = "ButtonCancel";
			this.ButtonCancel.Size = new System.Drawing.Size(72, 20);
			this.ButtonCancel.TabIndex = 1;
			this.ButtonCancel.Text = "Annuller";
			// 
			// ButtonOK
			// 
			this.ButtonOK.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.ButtonOK.Location = new System.Drawing.Point(96, 6);
			this.ButtonOK.Name = "ButtonOK";
			this.ButtonOK.Size = new System.Drawing.Size(64, 20);
			this.ButtonOK.TabIndex = 0;
			this.ButtonOK.Text = "Ok";
			// 
			// Panel5
			// 
			this.Panel5.Controls.Add(this.LabelDescription);
			this.Panel5.Dock = System.Windows.Forms.DockStyle.Top;
			this.Panel5.Location = new System.Drawing.Point(0, 0);
			this.Panel5.Name = "Panel5";
			this.Panel5.Size = new System.Drawing.Size(250, 32);
			this.Panel5.TabIndex = 4;
			// 
			// LabelDescription
			// 
			this.LabelDescription.BackColor = System.Drawing.Color.Transparent;
			this.LabelDescription.Dock = System.Windows.Forms.DockStyle.Fill;
			this.LabelDescription.Font = new System.Drawing.Font("Verdana", 8F);
			this.LabelDescription.Location = new System.Drawing.Point(0, 0);
			this.LabelDescription.Name = "LabelDescription";
			this.LabelDescription.Size = new System.Drawing.Size(250, 32);
			this.LabelDescription.TabIndex = 0;
			// 
			// ComboBoxSelector
			// 
			this.ComboBoxSelector.Location = new System.Drawing.Point(8, 48);
			this.ComboBoxSelector.Name = "ComboBoxSelector";
			this.ComboBoxSelector.Size = new System.Drawing.Size(232, 21);
			this.ComboBoxSelector.TabIndex = 1;
			this.ComboBoxSelector.Text = "ComboBox1";
			// 
			// FormComboBoxSelector
			// 
			this.AcceptButton = this.ButtonOK;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.CancelButton = this.ButtonCancel;
			this.ClientSize = new System.Drawing.Size(250, 117);
			this.Controls.Add(this.Panel4);
			this.Controls.Add(this.Panel5);
			this.Controls.Add(this.ComboBoxSelector);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormComboSelect";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Panel4.ResumeLayout(false);
			this.Panel5.ResumeLayout(false);
			this.ResumeLayout(false);

			this.KeyDown += new System.Windows.Forms.KeyEventHandler(FormComboSelect_KeyDown);
			this.ComboBoxSelector.KeyDown +=new System.Windows.Forms.KeyEventHandler(ComboBoxSelector_KeyDown);


		}
		#endregion

		private void FormComboSelect_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == System.Windows.Forms.Keys.Escape)
			{
				// The result is set before Close, so a caller of ShowDialog sees Cancel.
				this.DialogResult = DialogResult.Cancel;
				this.Close();
			}
		}

		private void ComboBoxSelector_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if (e.KeyCode == System.Windows.Forms.Keys.Return)
			{
				// Sets OK before closing, so the value in the combo box is taken as the user's
				// choice.
				this.DialogResult = DialogResult.OK;
				this.Close();
			}
		}

		/// <summary>
		/// Gives out the combo box itself, so callers add items and read the selection on it
		/// directly.
		/// </summary>
		public PrireRel.Controls.ComboBox Combo
		{
			get
			{
				return this.ComboBoxSelector;
			}
		}

		/// <summary>
		/// Write-only: the text goes straight into the label and cannot be read back here.
		/// </summary>
		public string Description
		{
			set
			{
				this.LabelDescription.Text = value;
			}
		}

		/// <summary>
		/// Created on first access and never cleared, so every caller gets the same form. Items and
		/// description set by an earlier caller stay on it until they are replaced.
		/// </summary>
		private static FormComboBoxSelector transDefaultFormFormComboBoxSelector = null;
		public static FormComboBoxSelector TransDefaultFormFormComboBoxSelector
		{
			get
			{
				if (transDefaultFormFormComboBoxSelector == null)
				{
					transDefaultFormFormComboBoxSelector = new FormComboBoxSelector();
				}
				return transDefaultFormFormComboBoxSelector;
			}
		}
    }
}
